' Loads a comma-separated, Shift_JIS production log and shows its per-channel integral and peak
' values as two trend charts. Three doughnut charts show production progress, operating rate and
' defect rate, next to an estimate of the time left to finish. A manual load resets state, parses
' the log into per-shot lists, plots it, draws two limit lines from the application settings and
' reads the scheduled count and cycle time from a settings file. In measurement mode Timer1 reads
' the log again on each tick, parses only lines appended since the last read and extends the
' charts. The counters ProcessLineCount, ProcessLineUpdateCount and ChartCount must advance
' together, and ProcessDateTime, ShotNo and ShotNGJudge are parallel lists indexed by shot.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Public Class ProcessForm
    ''' <summary>
    ''' The log reader and both settings readers each open a new stream into these two fields and
    ''' close it again before returning.
    ''' </summary>
    Dim pfs As FileStream
    Dim psr As StreamReader
    ''' <summary>
    ''' One dialog instance is kept for the form's lifetime, so a later settings pick starts from
    ''' the dialog's previous state.
    ''' </summary>
    Dim ProcessOFD As New OpenFileDialog
    ''' <summary>
    ''' Number of log lines consumed so far, header lines included. ProcessReadSr skips this many
    ''' lines on the next read, which is what makes each timer read incremental.
    ''' </summary>
    Dim ProcessLineCount As Integer
    ''' <summary>
    ''' The chart control whose cursor moved last. The arrow keys and the cursor buttons act on it.
    ''' </summary>
    Public ProcessLastSelection As StatisticsChartControl
    ''' <summary>
    ''' Only ever set here, so cursor moves made by the left and right buttons are always mirrored
    ''' to both charts.
    ''' </summary>
    Dim Connection As Boolean = True
    Dim SettingFileVisible As Boolean = True
    ''' <summary>
    ''' Set once a log has been chosen. ProcessSettingProgresbarUpdata does nothing while it is
    ''' False.
    ''' </summary>
    Dim TrendLord As Boolean = False
    Public ProcessON As Boolean = False
    Public ProcessSettingLineCount As Integer = 0
    ''' <summary>
    ''' Raw text taken from the settings file, before it is parsed into the doubles below. It starts
    ''' as "0" until a file with the tag is read.
    ''' </summary>
    Public productschedulecount As String = "0"
    Public productmeasuringtime As String = "0"
    Dim SettingfileProgresName As String = ""
    Dim SettingFileDirectry As String = ""
    Public DoubleProductschedulecount As Double
    Public DoubleProductmeasuringtime As Double
    ''' <summary>
    ''' Fraction of shots that are not NG, used to scale the remaining production time. It is forced
    ''' to 1.0 when it would be 0, so the division in the completion estimate never divides by zero.
    ''' </summary>
    Dim NGShotRatio As Double = 0.0
    ''' <summary>
    ''' Per-user folder under the local application data directory that holds the one-line culture
    ''' file read by the constructor.
    ''' </summary>
    Dim processinipath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) &
            "\Sydazo\TrendViewer"
    Dim processinifile As String = processinipath & "\TrendViewer.ini"
    ''' <summary>
    ''' Largest per-kind column count seen in any header of the current log. The first data line
    ''' after a header converts it into ModuleNumber.
    ''' </summary>
    Dim CH_MaxcountLog As Integer = 0
    ''' <summary>
    ''' Hour and minute carried between lines when the time column holds only minutes and seconds,
    ''' so that a minute going backwards can advance the hour.
    ''' </summary>
    Dim inferredHour As Integer = 0
    Dim previousMinute As Integer = 0
    ''' <summary>
    ''' Makes the question about time-only timestamps appear at most once per load.
    ''' </summary>
    Dim msgboxvisible As Boolean = True
    Dim progresbarupdate As Boolean = False  'グラフ更新で生産状況の更新処理
    Dim MinimumHeight As Integer = 50
    ''' <summary>
    ''' Value of ProcessLineCount at the end of the last ChartUpdate. While the two are equal no new
    ''' lines have arrived and ChartUpdate skips plotting.
    ''' </summary>
    Dim ProcessLineUpdateCount As Integer = 0 'グラフの折れ線グラフ更新カウント
    ''' <summary>
    ''' Number of shots already plotted, which is also the list index where the next plotting pass
    ''' starts.
    ''' </summary>
    Public ChartCount As Integer = 0 '折れ線グラフカウント　
    Dim FileName As String = ""  'ファイル
    Dim SettingFileName As String = ""   'ファイル
    Dim SettingFileLabelName As String = ""
    ''' <summary>
    ''' Each module carries 8 channels, so the charts plot channels 1 through ModuleNumber × 8. The
    ''' load resets it to 1 and it only grows while a log is parsed.
    ''' </summary>
    Public ModuleNumber As Integer = 1 'モジュール数
    Dim ProcessDateTime As ArrayList '時間
    Dim ShotNo As ArrayList 'ショット番号
    ''' <summary>
    ''' Set to 1 when the last point plotted in a ChartUpdate pass belongs to an NG shot, and to 0
    ''' otherwise. ProcessFormColorChange reads it to pick the background colour.
    ''' </summary>
    Dim ShotOKNGmemory As Integer
    Dim ShotOKCount As Integer 'OKショット数
    Dim ShotNGCount As Integer 'NGショット数
    Dim INTOperatingTime As Integer '稼働時間（秒）
    Dim TotalTime As Integer '総時間
    Dim Operatingrate As Integer '稼働率（％）
    Dim ProductionCompTime As Integer '生産完了時間（秒）
    Dim lastshotcount As Integer
    Dim IntProductshotcount As Integer
    Dim shotprogress As Double '生産数（％）
    Dim shotrest As Double '残数（％）
    Dim Operatingraterest As Double '稼働率（％）
    Dim Defectratio As Double '不良率（％）
    Dim Defectratiorest As Double '非不良率（％）
    Public ProcessFormVisible As Boolean = True 'グラフ表示・非表示切り替えオプション
    Public FirstTrendCount As Boolean = False
    ''' <summary>
    ''' ProcessReadSr resets the error, integral, peak and max counters at each header line. The
    ''' other per-kind counters below keep adding up across headers.
    ''' </summary>
    Dim CH_errorcount As Integer 'errorカウント
    Dim CH_integralcount As Integer 'integralカウント（積分値）
    Dim CH_peakcount As Integer 'peakカウント（ピーク値）
    Dim CH_maxcount As Integer '最大カウント
    Public ProcessModuleNumber As Integer = 1
    Dim CH_peak_integralcount As Integer '基準ピークに対する面積numberカウント
    Dim CH_peak_timecount As Integer '基準ピークに対する時間numberカウント
    Dim CH_section_averagecount As Integer '基準点に対する区間平均numberカウント
    Dim CH_section_integral1count As Integer '基準点に対する積分1numberカウント
    Dim CH_section_integral2count As Integer '基準点に対する積分2numberカウント
    Dim CH_pointMonitorcount As Integer '加工点number
    Dim CH_eject_Monitorcount As Integer '製品取出numberカウント
    Dim CH_RisingTimecount As Integer '立上り時間numberカウント
    Dim CH_FallingTimecount As Integer '立下り時間numberカウント
    Dim CHindexcount As Integer
    Dim underbercount As Integer
    Dim ProductionComphour As Double
    Dim ProductionCompminute As Double
    Dim ProductionCompsecond As Double
    Dim ProcessProgressArray(2) As ArrayList
    Dim ProcessOperatonrateArray(2) As ArrayList
    Dim ProcessDefectratioArray(2) As ArrayList
    Dim INTShotCycleTime As Integer
    ''' <summary>
    ''' Each entry is the OK/NG text from column 3 of one data line. Its index must line up with the
    ''' channel lists, because the charts look up NG markers by the same index.
    ''' </summary>
    Public ShotNGJudge As ArrayList '各Channelのshotデータの配列
    Dim Interval As ArrayList
    ''' <summary>
    ''' Slots 1 to 32 hold one list per channel, while slot 0 and slots above 32 stay empty. The
    ''' array is rebuilt on each manual load.
    ''' </summary>
    Dim ProcessPkPrs(34) As ArrayList '各Channelのpeakデータの配列
    Dim ProcessIntegDat(34) As ArrayList '各Channelのintegralデータの配列
    ''' <summary>
    ''' Limit-line values, one list per slot. ChartUpdateLine fills only slots 0, 1, 2, 7 and 8.
    ''' </summary>
    Public MemoryLine(34) As ArrayList

    ''' <summary>
    ''' The saved culture has to be applied before InitializeComponent, so that the designer
    ''' resources load in that language. Without the file, the default UI culture is kept.
    ''' </summary>
    Public Sub New()
        If My.Computer.FileSystem.FileExists(processinifile) Then
            Dim culture As String = "ja-JP"
            Dim num As Integer = FreeFile()
            FileOpen(num, processinifile, OpenMode.Input)
            ' When the file has several lines, the last line wins, because each line read
            ' overwrites culture.
            Do Until EOF(num)
                culture = LineInput(num)
            Loop
            FileClose(num)
            My.Application.ChangeUICulture(culture)
        End If
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The arrow keys drive the same cursor routines as the four buttons, using the last-selected
    ''' chart. SuppressKeyPress stops the focused control from also handling the key.
    ''' </summary>
    Private Sub ProcessForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Console.Write(e.KeyValue)
        Select Case e.KeyValue
            Case Keys.Left ' "←"の時
                Button1_Click(ProcessLastSelection, e)
                e.SuppressKeyPress = True
            Case Keys.Right ' "→"の時
                Button2_Click(ProcessLastSelection, e)
                e.SuppressKeyPress = True
            Case Keys.Down    ' "↓"の時
                Button3_Click(ProcessLastSelection, e)
                e.SuppressKeyPress = True
            Case Keys.Up  ' "↑"の時
                Button4_Click(ProcessLastSelection, e)
                e.SuppressKeyPress = True
        End Select
    End Sub
    Private Sub ProcessForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Timer1 is saved here and restored at the end, so the setup below does not change whether
        ' live reading is running.
        Dim loadProcessTimerEnableOption As Boolean = Timer1.Enabled
        ' The starting mode comes from the Statistics form. Statistics mode also allows the charts
        ' to be fully cleared and redrawn in ChartUpdate.
        If My.Forms.Statistics.ProcessOperationmode = True Then
            OperationModeLabel.Text = "モード：統計"
            ProcessFormVisible = True
        ElseIf My.Forms.Statistics.ProcessOperationmode = False Then
            OperationModeLabel.Text = "モード:計測"
            ProcessFormVisible = False
        End If
        Label7.Text = My.Resources.String107
        Label6.Text = My.Resources.String108
        Label9.Text = My.Resources.String109
        Label11.Text = My.Resources.String103
        FirstTrendCount = False
        With StatisticsChartControl2.Chart1
            .Titles(0).Text = My.Resources.積分値
            With .ChartAreas(0).AxisY
                .Title = "MPa・s"
                .TitleAlignment = StringAlignment.Center
            End With
            With .ChartAreas(0).AxisX
                .Title = "shot"
                .TitleAlignment = StringAlignment.Center
            End With
        End With
        With StatisticsChartControl1.Chart1
            .Titles(0).Text = My.Resources.ピーク値
            With .ChartAreas(0).AxisY
                .Title = "MPa"
                .TitleAlignment = StringAlignment.Center
            End With
            With .ChartAreas(0).AxisX
                .Title = "shot"
                .TitleAlignment = StringAlignment.Center
            End With
        End With
        ' The doughnut titles stay hidden until a log has been loaded, and the manual load shows
        ' them again.
        With Chart2
            .Titles(0).Text = My.Resources.String107 '利用率
            .Titles(0).Visible = False
        End With
        With Chart3
            .Titles(0).Text = My.Resources.String108 '稼働率
            .Titles(0).Visible = False
        End With
        With Chart4
            .Titles(0).Text = My.Resources.String109 '不良率
            .Titles(0).Visible = False
        End With
        Timer1.Enabled = loadProcessTimerEnableOption
        ' The chart controls are sized once here, before the first Resize event arrives.
        ProcessForm_Resize()
    End Sub
    Private Sub 手動読込ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 読込ToolStripMenuItem.Click
        ' All per-shot lists are recreated before the dialog opens, so even a cancelled pick
        ' leaves empty lists behind.
        ProcessDateTime = New ArrayList
        Interval = New ArrayList
        ShotNo = New ArrayList
        ShotNGJudge = New ArrayList
        Timer1.Enabled = False
        ModuleNumber = 1
        CH_MaxcountLog = 0
        Dim ofd As New OpenFileDialog
        ofd.FileName = ""
        If FileName = "" Then
            ofd.InitialDirectory = Environment.GetEnvironmentVariable("USERPROFILE") & "\MMS_DATA"
        Else
            ofd.InitialDirectory = Path.GetDirectoryName(FileName)
        End If
        ofd.Filter = My.Resources.String5
        ofd.FilterIndex = 1
        ofd.Title = My.Resources.String6
        ofd.RestoreDirectory = True
        ofd.CheckFileExists = True
        ofd.CheckPathExists = True
        If ofd.ShowDialog() = DialogResult.OK Then
            TrendLord = True
            With Chart2
                .Titles(0).Visible = True
            End With
            With Chart3
                .Titles(0).Visible = True
            End With
            With Chart4
                .Titles(0).Visible = True
            End With
            ' Loading a file always switches a measurement-mode form into statistics mode, stops
            ' the timer and resets a coral background to grey. The check compares the exact label
            ' text, including its colon character.
            If OperationModeLabel.Text = "モード:計測" Then
                OperationModeLabel.Text = "モード：統計"
                ProcessFormVisible = True
                Timer1.Enabled = False
                If BackColor = Color.Coral Then
                    BackColor = Color.LightGray
                End If
            End If
            Console.WriteLine(ofd.FileName)
            SettingfileProgresName = ofd.FileName
            ' Builds the settings-file path from the log's folder. Every "MMS_DATA" is replaced by
            ' "Settings", the last 9 characters are dropped and ".xml" is appended. Example:
            ' D:\MMS_DATA\ToolA_123456789 becomes D:\Settings\ToolA_.xml. A folder path shorter
            ' than 9 characters makes Substring throw.
            SettingFileDirectry = Path.GetDirectoryName(SettingfileProgresName)
            SettingFileDirectry = SettingFileDirectry.Replace("MMS_DATA", "Settings")
            SettingFileDirectry = SettingFileDirectry.Substring(0, SettingFileDirectry.Length - 9) & ".xml"
            For index As Integer = 0 To 34 Step 1
                ProcessPkPrs(index) = New ArrayList
                ProcessIntegDat(index) = New ArrayList
            Next
            FileName = ofd.FileName
            If FileName = "" Then
                Exit Sub
            End If
            inferredHour = 0
            previousMinute = 0
            msgboxvisible = True
            pfs = New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            ProcessLineCount = 0
            ProcessLineUpdateCount = 0
            ChartCount = 0
            ShotNGCount = 0
            ' The order of these calls matters. Parsing fills the lists, ChartUpdate sets
            ' ChartCount, ChartUpdateLine sizes the limit lines from ChartCount, and the progress
            ' update needs both the settings file and ChartCount above 1.
            ProcessReadSr()
            ChartUpdate()
            ChartUpdateLine()
            ProcessSettingAnalysis()
            ProcessSettingProgresbarUpdata()
            Cursor = Cursors.Default
            ProcessON = True
        End If
    End Sub
    Public Sub ProcessTableUpdate()
        ' Passes the whole per-channel arrays to the two controls' tables, integral data to
        ' control 2 and peak data to control 1.
        StatisticsChartControl2.TableUpdateDBL(ProcessIntegDat)
        StatisticsChartControl1.TableUpdateDBL(ProcessPkPrs)
    End Sub
    ''' <summary>
    ''' Runs after settings change and on every timer tick. In measurement mode it also updates the
    ''' background to show whether the latest shot is NG.
    ''' </summary>
    Public Sub Settingchange()
        ChartUpdate()
        ChartUpdateLine()
        If ProcessFormVisible = False Then
            ProcessFormColorChange()
        End If
    End Sub
    Private Sub UpdateButton_Click(sender As Object, e As EventArgs) Handles UpdateButton.Click
        ' Timer1 is paused while the settings dialog is open and then put back in its earlier
        ' state.
        Dim UpdateTimerEnableOption As Boolean = Timer1.Enabled
        Timer1.Enabled = False
        SettingFileRead()
        ProcessSettingProgresbarUpdata()
        Timer1.Enabled = UpdateTimerEnableOption
    End Sub
    Private Sub ProcessReadSr()
        Dim proLineRdStpWatch As Stopwatch
        Dim line As String
        Dim proLinerdCnt As Integer
        Dim ProTimerEnableOption As Boolean = Timer1.Enabled
        Timer1.Enabled = False
        ' The stream that the load opened is closed before the log is opened again here.
        If pfs IsNot Nothing Then pfs.Close()
        pfs = New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        ' FileShare.ReadWrite lets the log be read while another process keeps writing to it.
        psr = New StreamReader(pfs, System.Text.Encoding.GetEncoding("Shift_JIS"))
        proLinerdCnt = 0
        line = String.Empty
        proLineRdStpWatch = New Stopwatch()
        proLineRdStpWatch.Start()
        Do While psr.Peek() >= 0
            If ProcessLineCount = proLinerdCnt Then
                line = psr.ReadLine()
                ' If ProcessDataLineRead has cleared FileName, the remaining lines are still
                ' counted but no longer parsed.
                If FileName <> "" Then
                    If line Like ("*DateTime*") Then
                        CH_errorcount = 0
                        CH_integralcount = 0
                        CH_peakcount = 0
                        CH_maxcount = 0
                    End If
                    ProcessDataLineRead(line) 'ラインをテーブルに書く
                End If
                ProcessLineCount += 1
            Else
                psr.ReadLine()
            End If
            proLinerdCnt += 1
        Loop
        proLineRdStpWatch.Stop()
        ' The controls are given the same list objects that parsing fills, so their data stays
        ' current after later reads.
        With StatisticsChartControl2
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(ProcessDateTime)
            .SetChartData(ProcessIntegDat)
        End With
        With StatisticsChartControl1
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(ProcessDateTime)
            .SetChartData(ProcessPkPrs)
        End With
        Console.Write(proLineRdStpWatch.Elapsed.ToString)
        psr.Close()
        pfs.Close()
        Timer1.Enabled = ProTimerEnableOption
    End Sub
    ''' <summary>
    ''' A header line (one containing "DateTime") only updates the per-kind column counters. A data
    ''' line appends one value to each per-shot list and one value to each channel it carries.
    ''' </summary>
    Private Sub ProcessDataLineRead(ByVal line As String) 'パラメータ１行を読込
        Dim index As Integer
        Dim pkcount As Integer = 1 'カウント
        Dim intcount As Integer = 1 'カウント
        Dim peak_integralcount As Integer = 1
        Dim peak_timecount As Integer = 1
        Dim section_averagecount As Integer = 1
        Dim section_integral1count As Integer = 1
        Dim section_integral2count As Integer = 1
        Dim pointMonitorcount As Integer = 1
        Dim eject_Monitorcount As Integer = 1
        Dim RisingTimecount As Integer = 1
        Dim FallingTimecount As Integer = 1
        Dim shotLine As Integer = 1
        Dim strings As Array
        Dim strCount As Integer
        ' The header counters are reset by the caller before this runs, so one header recounts its
        ' integral and peak columns from zero.
        If line Like ("*DateTime*") Then
            Dim headerStrings As Array = Split(line, ",")
            Dim headerCount As Integer = headerStrings.Length
            For i As Integer = 0 To headerCount - 1
                Dim str As String = headerStrings(i) 'string[]型の配列に分割する
                If Trim(str) = "" Then
                    str = "0"
                End If
                CH_maxcount = 0
                ' The order of the checks matters, because the patterns only match word endings
                ' and those overlap. A column ending "peak_integral" also ends in "integral", and
                ' one ending "section_integral" also ends in "integral". The longer endings are
                ' therefore tested first.
                If str Like ("*error") Then
                    CH_errorcount += 1
                ElseIf str Like ("*peak_integral") Then
                    CH_peak_integralcount += 1
                    CH_maxcount = CH_peak_integralcount
                ElseIf str Like ("*peak_time") Then
                    CH_peak_timecount += 1
                    CH_maxcount = CH_peak_timecount
                ElseIf str Like ("*section_average") Then
                    CH_section_averagecount += 1
                    CH_maxcount = CH_section_averagecount
                ElseIf str Like ("*section_integral") Then
                    CH_section_integral1count += 1
                    CH_maxcount = CH_section_integral1count
                ElseIf str Like ("*section_integral_1") Then
                    CH_section_integral1count += 1
                    CH_maxcount = CH_section_integral1count
                ElseIf str Like ("*section_integral_2") Then
                    CH_section_integral2count += 1
                    CH_maxcount = CH_section_integral2count
                ElseIf str Like ("*integral") Then
                    CH_integralcount += 1
                    CH_maxcount = CH_integralcount
                ElseIf str Like ("*peak") Then
                    CH_peakcount += 1
                    CH_maxcount = CH_peakcount
                ElseIf str Like ("*pointMonitor") Then
                    CH_pointMonitorcount += 1
                    CH_maxcount = CH_pointMonitorcount
                ElseIf str Like ("*eject_Monitor") Then
                    CH_eject_Monitorcount += 1
                    CH_maxcount = CH_eject_Monitorcount
                ElseIf str Like ("*RisingTime") Then
                    CH_RisingTimecount += 1
                    CH_maxcount = CH_RisingTimecount
                ElseIf str Like ("*FallingTime") Then
                    CH_FallingTimecount += 1
                    CH_maxcount = CH_FallingTimecount
                Else
                    Continue For
                End If
                If CH_MaxcountLog < CH_maxcount Then
                    CH_MaxcountLog = CH_maxcount
                End If
            Next
            shotLine = 0
        Else
            strings = Split(line, ",")
            strCount = strings.Length '配列(要素数）
            shotLine = 1
            ' The module count is chosen from the widest column kind: 9–16 gives 2, 17–24 gives 3
            ' and 25–32 gives 4. Each step applies only from a lower count, so ModuleNumber never
            ' drops while a log is loaded. Example: 16 integral columns make CH_MaxcountLog 16, so
            ' ModuleNumber becomes 2 and 16 channels are plotted.
            If CH_MaxcountLog <= 16 And CH_MaxcountLog > 8 And ModuleNumber <= 1 Then
                ModuleNumber = 2
            ElseIf CH_MaxcountLog <= 24 And CH_MaxcountLog > 16 And ModuleNumber <= 2 Then
                ModuleNumber = 3
            ElseIf CH_MaxcountLog <= 32 And CH_MaxcountLog > 24 And ModuleNumber <= 3 Then
                ModuleNumber = 4
            End If
        End If
        ' On a header line strCount is still 0, so nothing is added to the lists.
        For index = 0 To strCount - 1 Step 1
            If shotLine = 0 Then
                Exit Sub
            End If
            Dim str As String = strings(index) 'string[]型の配列に分割する
            If Trim(str) = "" Then
                str = "0"
            End If
            ' Column layout: 0 is the timestamp, 1 the interval, 2 the shot number and 3 the OK/NG
            ' judgement. Columns 4–6 are not read, and channel values start at column 7.
            Select Case index
                Case 0
                    Dim workdate As Date
                    ' A full timestamp is parsed with the current culture. A value that does not
                    ' parse is treated as minutes and seconds only, with the date taken from the
                    ' file name.
                    If Date.TryParse(str, workdate) Then
                        ProcessDateTime.Add(CDate(str))
                    Else
                        If msgboxvisible = True Then
                            If MsgBox(My.Resources.String1 & vbCrLf &
                                      My.Resources.String2 & vbCrLf &
                                      My.Resources.String3 & vbCrLf &
                                      My.Resources.String4, MsgBoxStyle.YesNo) = vbYes Then
                            Else
                                ' Declining clears FileName. That stops this line here, makes
                                ' ProcessReadSr ignore the rest of the file, and makes timer ticks
                                ' skip reading.
                                FileName = ""
                                Exit Sub
                            End If
                            msgboxvisible = False
                        End If
                        ' The hour is inferred, starting at 0 and going up by one each time the
                        ' leading two-digit minute is lower than the previous line's. Example:
                        ' "59:58" followed by "00:02" gives <date> 0:59:58 and then <date>
                        ' 1:00:02.
                        If CInt(str.Substring(0, 2)) < previousMinute Then
                            inferredHour = inferredHour + 1
                        End If
                        ProcessDateTime.Add(CDate(processFileNameDate(FileName) & " " & inferredHour & ":" & str))
                        previousMinute = CInt(str.Substring(0, 2))
                    End If
                Case 1
                    Interval.Add(CDbl(str))
                Case 2
                    ShotNo.Add(CInt(str))
                Case 3
                    ShotNGJudge.Add(str)
                Case 7 To strCount
                    ' Values ending in "h" and a lone "-" are skipped without using up a channel
                    ' slot. The first CH_integralcount remaining values go to integral channels 1,
                    ' 2, … and the next CH_peakcount values go to peak channels. Example: with 2
                    ' of each, columns 1.5, 2.0, 30, 31 fill integral 1 and 2, then peak 1 and 2.
                    If str Like ("*h") Or str Like ("-") Then
                        Continue For
                    ElseIf intcount <= CH_integralcount Then
                        CHindexcount = intcount
                        ProcessIntegDat(CHindexcount).Add(CDbl(str))
                        intcount = intcount + 1
                    ElseIf pkcount <= CH_peakcount Then
                        CHindexcount = pkcount
                        ProcessPkPrs(pkcount).Add(CDbl(str))
                        pkcount = pkcount + 1
                    End If
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Gives the controls the current lists, then plots only the shots from ChartCount onward, and
    ''' only when ProcessReadSr has consumed new lines since the last call.
    ''' </summary>
    Private Sub ChartUpdate() 'グラフ更新
        Dim lastRow As Integer
        lastRow = ChartCount
        With StatisticsChartControl2
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(ProcessDateTime)
            .SetChartData(ProcessIntegDat)
        End With
        With StatisticsChartControl1
            .IntervalX = 1
            .Filename = FileName
            .SetShotNo(ShotNo)
            .SetDateTime(ProcessDateTime)
            .SetChartData(ProcessPkPrs)
        End With
        If ProcessLineCount > ProcessLineUpdateCount Then
            ' On the first plot, or in statistics mode, all 32 series are emptied before plotting.
            ' In measurement mode later passes append after the points already there, so
            ' Points(index) matches the list index only because earlier passes added exactly
            ' ChartCount points.
            If FirstTrendCount = False Or ProcessFormVisible Then
                For Channel As Integer = 1 To 32 Step 1
                    StatisticsChartControl2.Chart1.Series("Series" & Channel).Points.Clear() 'チャート１行削除
                    StatisticsChartControl2.Chart1.Series("Series" & Channel).MarkerStyle = MarkerStyle.Circle '種類：丸
                    StatisticsChartControl2.Chart1.Series("Series" & Channel).MarkerSize = 1 '大きさ：１
                Next
                FirstTrendCount = True
            End If
            For Channel As Integer = 1 To ModuleNumber * 8 Step 1
                ' Example: with ChartCount 100 and 120 values in a channel, indexes 100–119 are
                ' added.
                For index = ChartCount To ProcessIntegDat(Channel).Count - 1 Step 1
                    ShotOKNGmemory = 0
                    StatisticsChartControl2.Chart1.Series("Series" & Channel).Points.Add(ProcessIntegDat(Channel)(index)) 'チャートにデータ追加
                    ' ShotNGJudge is indexed by the same shot index, so it must hold at least as
                    ' many entries as each channel list.
                    If ShotNGJudge(index) = "NG" Then
                        StatisticsChartControl2.Chart1.Series("Series" & Channel).MarkerStyle = MarkerStyle.Circle '種類：丸
                        StatisticsChartControl2.Chart1.Series("Series" & Channel).Points(index).MarkerSize = 5 '大きさ：5
                        StatisticsChartControl2.Chart1.Series("Series" & Channel).Points(index).MarkerColor = Color.Crimson
                        ShotOKNGmemory = 1
                    End If
                    lastRow = index
                Next
            Next
            If FirstTrendCount = False Or ProcessFormVisible Then
                For Channel As Integer = 1 To 32 Step 1
                    StatisticsChartControl1.Chart1.Series("Series" & Channel).Points.Clear()  'チャート１行削除
                    StatisticsChartControl1.Chart1.Series("Series" & Channel).MarkerStyle = MarkerStyle.Circle '種類：丸
                    StatisticsChartControl1.Chart1.Series("Series" & Channel).MarkerSize = 1 '大きさ：１
                Next
            End If
            For Channel As Integer = 1 To ModuleNumber * 8 Step 1
                For index = ChartCount To ProcessPkPrs(Channel).Count - 1 Step 1
                    StatisticsChartControl1.Chart1.Series("Series" & Channel).Points.Add(ProcessPkPrs(Channel)(index)) 'チャートにデータ追加
                    If ShotNGJudge(index) = "NG" Then
                        StatisticsChartControl1.Chart1.Series("Series" & Channel).MarkerStyle = MarkerStyle.Circle '種類：丸
                        StatisticsChartControl1.Chart1.Series("Series" & Channel).Points(index).MarkerSize = 5 '大きさ：5
                        StatisticsChartControl1.Chart1.Series("Series" & Channel).Points(index).MarkerColor = Color.Crimson
                    End If
                    lastRow = index
                Next
                FirstTrendCount = True
            Next
            ' lastRow ends at the last index plotted, so ChartCount becomes one past the newest
            ' shot. Example: 120 shots give ChartCount 120.
            ChartCount = lastRow + 1
            ' Scrolls each X-axis view so the newest ChartCount points stay at its right edge.
            With StatisticsChartControl2.Chart1.ChartAreas(0).AxisX.ScaleView
                .Position = ChartCount - .Size
            End With
            With StatisticsChartControl1.Chart1.ChartAreas(0).AxisX.ScaleView
                .Position = ChartCount - .Size
            End With
            ' A log with at most one plotted shot is rejected. The message is shown and FileName
            ' is cleared, which also stops timer reads.
            If ChartCount > 1 Then
                ProcessTableUpdate()
            Else
                MsgBox(My.Resources.String7 & FileName & My.Resources.String8 & vbCrLf & My.Resources.String9, MsgBoxStyle.OkOnly)
                FileName = ""
            End If
            If ProcessFormVisible = False Then
                progresbarupdate = True
            End If
        End If
        ProcessLineUpdateCount = ProcessLineCount
    End Sub
    ''' <summary>
    ''' Draws two flat limit lines on both charts. Series33 is the upper line, from memoryupline1 on
    ''' the integral chart and memoryupline2 on the peak chart. Series34 is the lower line, from
    ''' memorydownline1 and memorydownline2.
    ''' </summary>
    Public Sub ChartUpdateLine()
        Dim SetupperCH1 As Double = My.Settings.memoryupline1
        Dim SetupperCH2 As Double = My.Settings.memoryupline2
        Dim SetdownerCH1 As Double = My.Settings.memorydownline1
        Dim SetdownerCH2 As Double = My.Settings.memorydownline2
        Dim SetupperCH1Int As Double = My.Settings.memoryupline3
        Dim SetupperCH2Int As Double = My.Settings.memoryupline4
        Dim SetupperCH3 As Double = My.Settings.memoryupline5
        Dim SetupperCH4 As Double = My.Settings.memoryupline6
        Dim SetupperCH5 As Double = My.Settings.memoryupline7
        Dim SetupperCH6 As Double = My.Settings.memoryupline8
        Dim SetupperCH7 As Double = My.Settings.memoryupline9
        Dim SetupperCH8 As Double = My.Settings.memoryupline10
        Dim SetupperCH9 As Double = My.Settings.memoryupline11
        Dim SetupperCH10 As Double = My.Settings.memoryupline12
        Dim SetdownerCH1Int As Double = My.Settings.memorydownline3
        Dim SetdownerCH2Int As Double = My.Settings.memorydownline4
        Dim SetdownerCH3 As Double = My.Settings.memorydownline5
        Dim SetdownerCH4 As Double = My.Settings.memorydownline6
        Dim SetdownerCH5 As Double = My.Settings.memorydownline7
        Dim SetdownerCH6 As Double = My.Settings.memorydownline8
        Dim SetdownerCH7 As Double = My.Settings.memorydownline9
        Dim SetdownerCH8 As Double = My.Settings.memorydownline10
        Dim SetdownerCH9 As Double = My.Settings.memorydownline11
        Dim SetdownerCH10 As Double = My.Settings.memorydownline12
        For index As Integer = 0 To 34
            MemoryLine(index) = New ArrayList
        Next
        For index As Integer = 0 To 34
            MemoryLine(index) = New ArrayList
        Next
        ' Each list gets ChartCount + 1 copies of its limit, and the drawing loop uses the first
        ' ChartCount of them. The line therefore spans exactly the plotted shots. With ChartCount
        ' 0 nothing is redrawn.
        For index As Integer = 0 To ChartCount
            MemoryLine(0).Add(SetupperCH1)
            MemoryLine(1).Add(SetupperCH2)
            MemoryLine(2).Add(SetupperCH1Int)
            MemoryLine(7).Add(SetdownerCH1)
            MemoryLine(8).Add(SetdownerCH2)
        Next
        For index = 0 To ChartCount - 1
            StatisticsChartControl2.Chart1.Series("Series" & 33).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl1.Chart1.Series("Series" & 33).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl2.Chart1.Series("Series" & 34).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl1.Chart1.Series("Series" & 34).BorderWidth = My.Settings.memorylinewidth
            ' Colour codes 1, 2 and 3 give red, blue and black. Any other value leaves the series
            ' colour as it was.
            If My.Settings.memorylinecolor1 = 1 Then
                StatisticsChartControl2.Chart1.Series("Series" & 33).Color = Color.Red
                StatisticsChartControl1.Chart1.Series("Series" & 33).Color = Color.Red
            End If
            If My.Settings.memorylinecolor1 = 2 Then
                StatisticsChartControl2.Chart1.Series("Series" & 33).Color = Color.Blue
                StatisticsChartControl1.Chart1.Series("Series" & 33).Color = Color.Blue
            End If
            If My.Settings.memorylinecolor1 = 3 Then
                StatisticsChartControl2.Chart1.Series("Series" & 33).Color = Color.Black
                StatisticsChartControl1.Chart1.Series("Series" & 33).Color = Color.Black
            End If

            If My.Settings.memorylinecolor2 = 1 Then
                StatisticsChartControl2.Chart1.Series("Series" & 34).Color = Color.Red
                StatisticsChartControl1.Chart1.Series("Series" & 34).Color = Color.Red
            End If
            If My.Settings.memorylinecolor2 = 2 Then
                StatisticsChartControl2.Chart1.Series("Series" & 34).Color = Color.Blue
                StatisticsChartControl1.Chart1.Series("Series" & 34).Color = Color.Blue
            End If
            If My.Settings.memorylinecolor2 = 3 Then
                StatisticsChartControl2.Chart1.Series("Series" & 34).Color = Color.Black
                StatisticsChartControl1.Chart1.Series("Series" & 34).Color = Color.Black
            End If
            ' Clearing at the first index removes the previous line before it is drawn again at
            ' the current length.
            If index = 0 Then
                StatisticsChartControl2.Chart1.Series("Series" & 33).Points.Clear()
            End If
            If index = 0 Then
                StatisticsChartControl1.Chart1.Series("Series" & 33).Points.Clear()
            End If
            If index = 0 Then
                StatisticsChartControl2.Chart1.Series("Series" & 34).Points.Clear()
            End If
            If index = 0 Then
                StatisticsChartControl1.Chart1.Series("Series" & 34).Points.Clear()
            End If
            ' When a limit is 0 its series is cleared before every add, so it ends up holding a
            ' single point.
            If MemoryLine(0)(index) = 0 Then
                StatisticsChartControl2.Chart1.Series("Series" & 33).Points.Clear()
            End If
            If MemoryLine(1)(index) = 0 Then
                StatisticsChartControl1.Chart1.Series("Series" & 33).Points.Clear()
            End If
            If MemoryLine(7)(index) = 0 Then
                StatisticsChartControl2.Chart1.Series("Series" & 34).Points.Clear()
            End If
            If MemoryLine(8)(index) = 0 Then
                StatisticsChartControl1.Chart1.Series("Series" & 34).Points.Clear()
            End If
            StatisticsChartControl2.Chart1.Series("Series" & 33).Points.Add(MemoryLine(0)(index))
            StatisticsChartControl1.Chart1.Series("Series" & 33).Points.Add(MemoryLine(1)(index))
            StatisticsChartControl2.Chart1.Series("Series" & 34).Points.Add(MemoryLine(7)(index))
            StatisticsChartControl1.Chart1.Series("Series" & 34).Points.Add(MemoryLine(8)(index))
        Next
    End Sub
    ''' <summary>
    ''' Lets the user pick a settings file and takes the measuring time and scheduled shot count
    ''' from it. Cancelling marks settings as unavailable, so the progress update does nothing.
    ''' </summary>
    Public Sub SettingFileRead()
        ProcessOFD.FileName = ""
        ' Once a settings file has been used, the dialog opens in the current log's folder
        ' instead.
        If SettingFileName = "" Then
            ProcessOFD.InitialDirectory = Environment.GetEnvironmentVariable("USERPROFILE") & "\MMS_DATA"
        Else
            ProcessOFD.InitialDirectory = Path.GetDirectoryName(FileName)
        End If
        ProcessOFD.Filter = My.Resources.String100
        ProcessOFD.FilterIndex = 1
        ProcessOFD.Title = My.Resources.String6
        ProcessOFD.RestoreDirectory = True
        ProcessOFD.CheckFileExists = True
        ProcessOFD.CheckPathExists = True
        If ProcessOFD.ShowDialog() = DialogResult.OK Then
            Console.WriteLine(ProcessOFD.FileName)
            SettingFileName = ProcessOFD.FileName
            SettingFileVisible = True
            pfs = New FileStream(SettingFileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            psr = New StreamReader(pfs, System.Text.Encoding.GetEncoding("Shift_JIS"))
            Dim line As String
            Dim proLinerdCnt As Integer = 0
            line = String.Empty
            Dim i As Integer = 0
            ' Reading stops after two matching lines. Each matching line has its opening and
            ' closing tags removed, and leading spaces trimmed, leaving only the value text. A tag
            ' that is missing keeps its earlier text, "0" at first.
            Do While psr.Peek() >= 0 And i < 2
                If ProcessSettingLineCount = proLinerdCnt Then
                    line = psr.ReadLine()
                    If line Like "*<measuringTime>*" Then
                        productmeasuringtime = line
                        productmeasuringtime = productmeasuringtime.Replace("<measuringTime>", "")
                        productmeasuringtime = productmeasuringtime.Replace("</measuringTime>", "")
                        productmeasuringtime = productmeasuringtime.TrimStart()
                        i += 1
                    ElseIf line Like "*<product_schedule_count>*" Then
                        productschedulecount = line
                        productschedulecount = productschedulecount.Replace("<product_schedule_count>", "")
                        productschedulecount = productschedulecount.Replace("</product_schedule_count>", "")
                        productschedulecount = productschedulecount.TrimStart()
                        i += 1
                    End If
                End If
            Loop
            psr.Close()
            pfs.Close()
            ' Double.Parse uses the current culture and throws on text that is not numeric.
            ' Dividing by 1000 turns 45000 into 45, which is shown as the cycle time.
            DoubleProductmeasuringtime = Double.Parse(productmeasuringtime)
            DoubleProductmeasuringtime /= 1000.0
            ProductshotCount.Text = productschedulecount
            Cycletime.Text = DoubleProductmeasuringtime.ToString
        Else
            SettingFileVisible = False
        End If
    End Sub
    ''' <summary>
    ''' Same parsing as SettingFileRead, but on the settings file derived from the log folder, and
    ''' without a dialog. Keep the two in step. Without that file no progress is shown.
    ''' </summary>
    Public Sub ProcessSettingAnalysis()
        ' The derived path becomes the current settings file, which also makes a later
        ' SettingFileRead open its dialog in the log's folder.
        SettingFileName = SettingFileDirectry
        SettingFileLabelName = My.Resources.設定ファイル & ":" & Path.GetFileNameWithoutExtension(SettingFileDirectry)
        SettingFileNameLabel.Text = SettingFileLabelName
        ' The label shows the derived name even when that file does not exist.
        SettingFileVisible = File.Exists(SettingFileName)
        If SettingFileVisible = False Then
            Exit Sub
        End If
        pfs = New FileStream(SettingFileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        psr = New StreamReader(pfs, System.Text.Encoding.GetEncoding("Shift_JIS"))
        Dim line As String
        Dim proLinerdCnt As Integer = 0
        line = String.Empty
        Dim i As Integer = 0
        Do While psr.Peek() >= 0 And i < 2
            If ProcessSettingLineCount = proLinerdCnt Then
                line = psr.ReadLine()
                If line Like "*<measuringTime>*" Then
                    productmeasuringtime = line
                    productmeasuringtime = productmeasuringtime.Replace("<measuringTime>", "")
                    productmeasuringtime = productmeasuringtime.Replace("</measuringTime>", "")
                    productmeasuringtime = productmeasuringtime.TrimStart()
                    i += 1
                ElseIf line Like "*<product_schedule_count>*" Then
                    productschedulecount = line
                    productschedulecount = productschedulecount.Replace("<product_schedule_count>", "")
                    productschedulecount = productschedulecount.Replace("</product_schedule_count>", "")
                    productschedulecount = productschedulecount.TrimStart()
                    i += 1
                End If
            End If
        Loop
        psr.Close()
        pfs.Close()
        DoubleProductmeasuringtime = Double.Parse(productmeasuringtime)
        DoubleProductmeasuringtime /= 1000.0
        ProductshotCount.Text = productschedulecount
        Cycletime.Text = DoubleProductmeasuringtime.ToString
    End Sub
    ''' <summary>
    ''' Fills the three doughnuts and the completion estimate. It does nothing until a settings file
    ''' has been read and a log of at least two shots loaded.
    ''' </summary>
    Public Sub ProcessSettingProgresbarUpdata()
        If SettingFileVisible = False Then
            Exit Sub
        End If
        If TrendLord = False Then
            Exit Sub
        End If
        If ChartCount <= 1 Then
            Exit Sub
        End If
        ProductionCountLabel.Text = My.Resources.String101 & ProductshotCount.Text
        CycleTimeLabel.Text = My.Resources.String102 & Cycletime.Text
        ' Only the exact texts "OK" and "NG" are counted. Any other judgement counts toward
        ' neither.
        ShotOKCount = 0
        ShotNGCount = 0
        Dim Shotcount As Integer
        For Shotcount = 0 To ShotNGJudge.Count - 1
            If ShotNGJudge(Shotcount) = "OK" Then
                ShotOKCount += 1
            ElseIf ShotNGJudge(Shotcount) = "NG" Then
                ShotNGCount += 1
            End If
        Next
        ' The scheduled count is converted from the text box, so text that is not a whole number
        ' throws here.
        IntProductshotcount = ProductshotCount.Text
        lastshotcount = ShotNo(ChartCount - 1)
        ' Progress is OK shots against the scheduled count, capped at 100. Example: 300 OK of 1000
        ' gives 30.0%, leaving 70.0% for the rest slice.
        shotprogress = Math.Round(ShotOKCount / IntProductshotcount * 100, 1)
        If shotprogress > 100.0 Then
            shotprogress = 100.0
        End If
        shotrest = 100.0 - shotprogress
        Chart2.Series(0).Points.Clear() 'チャート１行削除
        Chart2.Series(0).Points.Add(shotprogress)
        Chart2.Series(0).Points.Add(shotrest)
        Label5.Visible = True
        Label5.Text = shotprogress.ToString & "%"
        ' The cycle-time text is converted to a whole number. The operating time counts every
        ' consumed line, header lines included, as one cycle.
        INTShotCycleTime = Cycletime.Text
        INTOperatingTime = CInt(INTShotCycleTime * ProcessLineCount)
        ' The span runs from the first shot's date and time to the last one's. Example: 08:00:00
        ' to 10:30:00 on the same day gives 9000 s, and 3000 s of that is a 33% operating rate.
        TotalTime = DateDiff(DateInterval.Second, ProcessDateTime(0), ProcessDateTime(ProcessDateTime.Count - 1))
        Operatingrate = CInt(Math.Round(INTOperatingTime / TotalTime * 100, 1))
        ' The rate is capped at 100, so the rest slice is never negative from that side.
        If Operatingrate > 100 Then
            Operatingrate = 100
        End If
        Operatingraterest = 100 - Operatingrate
        Chart3.Series(0).Points.Clear() 'チャート１行削除
        Chart3.Series(0).Points.Add(Operatingrate)
        Chart3.Series(0).Points.Add(Operatingraterest)
        Label8.Visible = True
        Label8.Text = Operatingrate.ToString & "%"
        ' Example: 50 NG out of 1000 judgements gives a good fraction of 0.95. If every shot is NG
        ' the fraction would be 0, so 1.0 is used instead.
        If ShotNGCount <> 0 Then
            NGShotRatio = ShotNGCount / ShotNGJudge.Count
            NGShotRatio = 1.0 - NGShotRatio
            If NGShotRatio = 0.0 Then
                NGShotRatio = 1.0
            End If
        ElseIf ShotNGCount = 0 Then
            NGShotRatio = 1.0
        End If
        ' Same example: 50 of 1000 gives a defect rate of 5.0%.
        Defectratio = Math.Round(ShotNGCount / ShotNGJudge.Count * 100, 1)
        Defectratiorest = 100.0 - Defectratio
        Chart4.Series(0).Points.Clear() 'チャート１行削除
        Chart4.Series(0).Points.Add(Defectratio)
        Chart4.Series(0).Points.Add(Defectratiorest)
        Label10.Visible = True
        Label10.Text = Defectratio.ToString & "%"
        ' Remaining time = cycle × (scheduled − OK) ÷ good fraction. Example: 45 × 700 ÷ 0.95 ≈
        ' 33158 s, which is 9 h (rounded down) and 12.6 min (rounded up to 13).
        ProductionCompTime = CInt(INTShotCycleTime * (IntProductshotcount - ShotOKCount) / NGShotRatio)
        ProductionComphour = ProductionCompTime / 3600
        ProductionComphour = Math.Floor(ProductionComphour)
        ProductionCompminute = (ProductionCompTime - ProductionComphour * 3600) / 60
        ProductionCompminute = Math.Ceiling(ProductionCompminute)
        ' When OK shots already reach the scheduled count, the time is not positive, and the
        ' completion text with a chartreuse background is shown instead.
        If ProductionCompTime > 0 Then
            Label11.Text = My.Resources.String103 & ProductionComphour.ToString & My.Resources.String104 & ProductionCompminute.ToString & My.Resources.String105
            Label11.BackColor = Color.WhiteSmoke
        Else
            Label11.Text = My.Resources.String103 & My.Resources.String106
            Label11.BackColor = Color.Chartreuse
        End If
    End Sub
    ''' <summary>
    ''' Timer-driven version of the progress update. It reads the text boxes directly, does not
    ''' check SettingFileVisible or TrendLord, and also moves ProgressBar2 to the operating rate.
    ''' </summary>
    Private Sub ProcessProgressMeasurement()
        ' It exits when either the scheduled count or the cycle time is 0, or fewer than two shots
        ' are plotted, so the later divisions and indexes never use those zeros.
        If CDbl(ProductshotCount.Text) = 0 Or ProductshotCount.Text = "" Or CDbl(Cycletime.Text) = 0 Or Cycletime.Text = "" Or ChartCount <= 1 Then
            Exit Sub
        Else
            ShotOKCount = 0
            ShotNGCount = 0
            Dim Shotcount As Integer
            For Shotcount = 0 To ShotNGJudge.Count - 1
                If ShotNGJudge(Shotcount) = "OK" Then
                    ShotOKCount += 1
                ElseIf ShotNGJudge(Shotcount) = "NG" Then
                    ShotNGCount += 1
                End If
            Next
            IntProductshotcount = ProductshotCount.Text
            lastshotcount = ShotNo(ChartCount - 1)
            shotprogress = Math.Round(ShotOKCount / IntProductshotcount * 100, 1)
            If shotprogress > 100.0 Then
                shotprogress = 100.0
            End If
            shotrest = 100.0 - shotprogress
            Chart2.Series(0).Points.Clear() 'チャート１行削除
            Chart2.Series(0).Points.Add(shotprogress)
            Chart2.Series(0).Points.Add(shotrest)
            Label5.Visible = True
            Label5.Text = shotprogress.ToString & "%"
            INTShotCycleTime = Cycletime.Text
            INTOperatingTime = CInt(INTShotCycleTime * ProcessLineCount)
            TotalTime = DateDiff(DateInterval.Second, ProcessDateTime(0), ProcessDateTime(ProcessDateTime.Count - 1))

            Operatingrate = CInt(Math.Round(INTOperatingTime / TotalTime * 100, 1))
            If Operatingrate > 100 Then
                Operatingrate = 100
            End If
            Operatingraterest = 100 - Operatingrate
            Chart3.Series(0).Points.Clear() 'チャート１行削除
            Chart3.Series(0).Points.Add(Operatingrate)
            Chart3.Series(0).Points.Add(Operatingraterest)
            ' ProgressBar.Value must lie within the bar's Minimum and Maximum, or the setter
            ' throws.
            ProgressBar2.Value = Operatingrate
            Label8.Text = Operatingrate.ToString & "%"

            If ShotNGCount <> 0 Then
                NGShotRatio = ShotNGCount / ShotNGJudge.Count
                NGShotRatio = 1.0 - NGShotRatio
                If NGShotRatio = 0.0 Then
                    NGShotRatio = 1.0
                End If
            ElseIf ShotNGCount = 0 Then
                NGShotRatio = 1.0
            End If
            Defectratio = Math.Round(ShotNGCount / ShotNGJudge.Count * 100, 1)
            Defectratiorest = 100.0 - Defectratio
            Chart4.Series(0).Points.Clear() 'チャート１行削除
            Chart4.Series(0).Points.Add(Defectratio)
            Chart4.Series(0).Points.Add(Defectratiorest)
            Label10.Visible = True
            Label10.Text = Defectratio.ToString & "%"
            ProductionCompTime = CInt(INTShotCycleTime * (IntProductshotcount - ShotOKCount) / NGShotRatio)
            ProductionComphour = ProductionCompTime / 3600
            ProductionComphour = Math.Floor(ProductionComphour)
            ProductionCompminute = (ProductionCompTime - ProductionComphour * 3600) / 60
            ProductionCompminute = Math.Ceiling(ProductionCompminute)
            If ProductionCompTime > 0 Then
                Label11.Text = My.Resources.String103 & ProductionComphour.ToString & My.Resources.String104 & ProductionCompminute.ToString & My.Resources.String105
                Label11.BackColor = Color.WhiteSmoke
            Else
                Label11.Text = My.Resources.String103 & My.Resources.String106
                Label11.BackColor = Color.Chartreuse
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles only between light grey and coral. Any other background colour is left alone.
    ''' Refresh repaints the form at once, without waiting for the next paint cycle.
    ''' </summary>
    Public Sub ProcessFormColorChange()
        If ShotOKNGmemory = 1 And BackColor = Color.LightGray Then
            BackColor = Color.Coral
        ElseIf ShotOKNGmemory = 0 And BackColor = Color.Coral Then
            BackColor = Color.LightGray
        End If
        [Refresh]()
    End Sub
    ''' <summary>
    ''' Each chart is placed on its own row by a flow break and gets the form's width and half the
    ''' panel height less 10 pixels. Example: a 600-pixel panel gives each chart 290 pixels.
    ''' </summary>
    Private Sub ProcessForm_Resize()
        Dim ProcessPanelCellWidth As Integer = ProcessFlowLayoutPanel1.Width
        Dim ProcessPanelCellHeight As Integer = ProcessFlowLayoutPanel1.Height
        Dim ProcessColumn As Integer = 0
        Dim ProcessDisplayCount As Integer = 0
        ' The charts are found by name among the panel's direct children, so renaming or moving
        ' them breaks this lookup.
        For i = 1 To 2 Step 1
            Dim SCC As StatisticsChartControl = DirectCast(ProcessFlowLayoutPanel1.Controls(
                    "StatisticsChartControl" & i), StatisticsChartControl)
            ProcessFlowLayoutPanel1.SetFlowBreak(SCC, True)
            If SCC.Visible Then
                ProcessColumn += 1
                ProcessDisplayCount += 1
            End If
        Next
        If ProcessColumn = 0 Then
            ProcessColumn = 1
        End If
        If ProcessDisplayCount Mod ProcessColumn > 0 Then
            ProcessColumn += 1
        End If
        For i = 1 To 2 Step 1
            If Height / ProcessColumn < MinimumHeight Then
                ProcessColumn -= 1
            Else
                Exit For
            End If
        Next
        For i = 1 To 2 Step 1
            Dim SCC As StatisticsChartControl = DirectCast(ProcessFlowLayoutPanel1.Controls(
                    "StatisticsChartControl" & i), StatisticsChartControl)
            With SCC
                .Width = Width
                .Height = CInt(ProcessFlowLayoutPanel1.Height / 2.0 - 10)
            End With
        Next
    End Sub
    ''' <summary>
    ''' Copies the moved chart's X cursor to the other chart, so both point at the same shot, then
    ''' refreshes the status bar.
    ''' </summary>
    Private Sub StatisticsChartControl_CursorPositionChanged(sender As Object, e As EventArgs) _
        Handles StatisticsChartControl2.CursorPositionChanged, StatisticsChartControl1.CursorPositionChanged
        If FileName <> "" Then
            Dim ProcessSCC As StatisticsChartControl = DirectCast(sender, StatisticsChartControl)
            ProcessLastSelection = ProcessSCC
            For i = 1 To 2 Step 1
                Dim SCC As StatisticsChartControl = DirectCast(ProcessFlowLayoutPanel1.Controls(
                        "StatisticsChartControl" & i), StatisticsChartControl)
                If Not SCC Is ProcessSCC Then
                    With SCC.Chart1.ChartAreas(0)
                        .CursorX.Position = ProcessSCC.Chart1.ChartAreas(0).CursorX.Position
                    End With
                End If
            Next
            ProcessChartValueStatusUpdate(ProcessLastSelection)
        End If
    End Sub
    ''' <summary>
    ''' Writes the chart title, channel values 1–32 joined with "/", and the time and shot number
    ''' under the cursor into the status bar. The cursor position is 1-based, so position 1 shows
    ''' the first shot.
    ''' </summary>
    Public Sub ProcessChartValueStatusUpdate(ByRef sender As StatisticsChartControl)
        With sender
            '転記しカーソルの値をセットする
            ToolStripStatusLabel1.Text = .Chart1.Titles(0).Text
            Dim values() As Double = .Value
            Dim statusText As String = ""
            For i As Integer = 1 To 32 Step 1
                statusText += values(i).ToString
                ' No separator is added after element values.Length − 1, so the loop needs values to
                ' hold at least 33 values.
                If i <> values.Length - 1 Then
                    statusText += "/"
                End If
            Next
            ToolStripStatusLabel2.Text = statusText
            ' The cursor position must be between 1 and the number of shots, or these lookups go
            ' out of range.
            ToolStripStatusLabel3.Text = ProcessDateTime(.CursorPositon - 1)
            ToolStripStatusLabel4.Text = ShotNo(.CursorPositon - 1)
        End With
    End Sub
    Private Sub ProcessForm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ProcessForm_Resize()
    End Sub
    ''' <summary>
    ''' Resets two fields on the Statistics form when this form closes.
    ''' </summary>
    Private Sub ProcessForm_Close(sender As Object, e As EventArgs) Handles Me.FormClosed
        My.Forms.Statistics.processmode = 0
        My.Forms.Statistics.processsettinglordfirstcount = 0
    End Sub

    ''' <summary>
    ''' Takes the last underscore-separated part of the file name, without its extension, and reads
    ''' its first six characters as two-digit year, month and day. It returns "20YY/MM/DD". A part
    ''' shorter than six characters gives shorter pieces.
    ''' </summary>
    Public Function processFileNameDate(Logfilename As String) As String
        Dim baseName As String = Path.GetFileNameWithoutExtension(Logfilename)
        Dim nameParts As Array = baseName.Split("_")
        Dim datePart As String = nameParts(nameParts.Length - 1)
        Return "20" & Mid(datePart, 1, 2) & "/" & Mid(datePart, 3, 2) & "/" & Mid(datePart, 5, 2)
    End Function

    Private Sub 通常画面切替ToolStripMenuItem_Click(sender As Object, e As EventArgs) _
        Handles 通常画面切替ToolStripMenuItem.Click
        ' Shows the Statistics form and closes this one.
        ProcessON = False
        My.Forms.Statistics.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switching to statistics mode stops live reading and resets a coral background to grey. The
    ''' check matches the label's exact text, with its colon character.
    ''' </summary>
    Private Sub 統計ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 統計ToolStripMenuItem.Click
        If OperationModeLabel.Text = "モード:計測" Then
            OperationModeLabel.Text = "モード：統計"
            ProcessFormVisible = True
            Timer1.Enabled = False
            If BackColor = Color.Coral Then
                BackColor = Color.LightGray
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switching to measurement mode starts Timer1. Each tick then reads appended log lines.
    ''' </summary>
    Private Sub 計測ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 計測ToolStripMenuItem.Click
        If OperationModeLabel.Text = "モード：統計" Then
            OperationModeLabel.Text = "モード:計測"
            ProcessFormVisible = False
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each tick parses only the newly appended lines, redraws the charts and limit lines, and
    ''' recomputes progress. A cleared FileName stops all of this.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If FileName <> "" Then
            ProcessReadSr()
            Settingchange()
            ProcessProgressMeasurement()
        End If
    End Sub
#Region "[Language Form]************************************************************************************************************************************"
    ''' <summary>
    ''' Overwrites the culture file with a single line, creating its folder first if needed. The
    ''' constructor applies it the next time the form is created.
    ''' </summary>
    Public Sub ProcessFormWriteCulture(culture As String)
        If Not My.Computer.FileSystem.DirectoryExists(processinipath) Then
            System.IO.Directory.CreateDirectory(processinipath)
        End If
        Dim num As Integer
        'ファイルを開く
        num = FreeFile()
        FileOpen(num, processinifile, OpenMode.Output)
        PrintLine(num, culture)
        FileClose(num)
    End Sub
    Private Sub ProcessWriteCulture(culture As String)
        If Not My.Computer.FileSystem.DirectoryExists(processinipath) Then
            System.IO.Directory.CreateDirectory(processinipath)
        End If
        Dim num As Integer
        'ファイルを開く
        num = FreeFile()
        FileOpen(num, processinifile, OpenMode.Output)
        PrintLine(num, culture)
        FileClose(num)
    End Sub

    ''' <summary>
    ''' Both writers target the same file, so the file ends up holding this one culture. The message
    ''' only informs the user, because the language is applied on the next construction.
    ''' </summary>
    Private Sub EnglishToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnglishToolStripMenuItem.Click
        Dim culture As String = "en-US"
        ProcessWriteCulture(culture)
        ProcessFormWriteCulture(culture)
        ProcessLanguageMsg()
    End Sub
    Private Sub 日本語ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 日本語ToolStripMenuItem.Click
        Dim culture As String = "ja-JP"
        ProcessWriteCulture(culture)
        ProcessFormWriteCulture(culture)
        ProcessLanguageMsg()
    End Sub
    Private Sub 中文ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 中文ToolStripMenuItem.Click
        Dim culture As String = "zh-TW"
        ProcessWriteCulture(culture)
        ProcessFormWriteCulture(culture)
        ProcessLanguageMsg()
    End Sub
    Private Sub 中文ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 中文ToolStripMenuItem1.Click
        Dim culture As String = "zh-CN"
        ProcessWriteCulture(culture)
        ProcessFormWriteCulture(culture)
        ProcessLanguageMsg()
    End Sub
#End Region
    ''' <summary>
    ''' Moves the selected chart's cursor left by IntervalX, which ChartUpdate sets to 1. A position
    ''' of 0 means no cursor has been placed yet, so nothing moves.
    ''' </summary>
    Public Sub Button1_Click(sender As Object, e As EventArgs)
        If FileName = "" OrElse ProcessLastSelection Is Nothing OrElse ProcessLastSelection.CursorPositon = 0 Then
            Exit Sub
        End If
        With ProcessLastSelection
            .CursorPositon -= ProcessLastSelection.IntervalX
            If Connection Then
                For index As Integer = 1 To 2 Step 1
                    Dim SCC As StatisticsChartControl =
                            DirectCast(ProcessFlowLayoutPanel1.Controls(
                                "StatisticsChartControl" & index), StatisticsChartControl)
                    ' A chart whose cursor is still at 0 is first set to 1 before it takes the
                    ' shared position.
                    If SCC.CursorPositon = 0 Then
                        SCC.CursorPositon = 1
                    End If
                    SCC.CursorPositon = ProcessLastSelection.CursorPositon
                Next
            End If
        End With
        ProcessChartValueStatusUpdate(ProcessLastSelection)
    End Sub
    ''' <summary>
    ''' カーソル１つ移動、右
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Public Sub Button2_Click(sender As Object, e As EventArgs)
        If FileName = "" OrElse ProcessLastSelection Is Nothing OrElse ProcessLastSelection.CursorPositon = 0 Then
            Exit Sub
        End If
        With ProcessLastSelection
            .CursorPositon += ProcessLastSelection.IntervalX
            If Connection Then
                For index As Integer = 1 To 2 Step 1
                    Dim SCC As StatisticsChartControl =
                            DirectCast(ProcessFlowLayoutPanel1.Controls(
                                "StatisticsChartControl" & index), StatisticsChartControl)
                    SCC.CursorPositon = ProcessLastSelection.CursorPositon
                Next
            End If
        End With
        ProcessChartValueStatusUpdate(ProcessLastSelection)
    End Sub
    ''' <summary>
    ''' 該当の値の前の値にカーソルを移動する、下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Public Sub Button3_Click(sender As Object, e As EventArgs)
        If ProcessLastSelection Is Nothing Then
            Exit Sub
        End If
        With ProcessLastSelection
            .PreviousValue(.Standard, .Tolerance)
        End With
    End Sub
    ''' <summary>
    ''' 該当の値の次の値にカーソルを移動する、上
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Public Sub Button4_Click(sender As Object, e As EventArgs)
        If ProcessLastSelection Is Nothing Then
            Exit Sub
        End If
        With ProcessLastSelection
            .NextValue(.Standard, .Tolerance)
        End With
    End Sub
    ''' <summary>
    ''' Shows the language message from the resources after a culture has been saved.
    ''' </summary>
    Private Sub ProcessLanguageMsg()
        MsgBox(My.Resources.LanguageMsg, MsgBoxStyle.OkOnly, "Language")
    End Sub
End Class
