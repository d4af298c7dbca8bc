' Handles the menus, navigation buttons and cursor and zoom syncing of a form that shows twelve
' statistics charts in FlowLayoutPanel1. The measurement menu starts Timer1, whose ticks read new
' data and redraw the charts while a file name is set, and the statistics menu stops it. A cursor
' or view change on any chart is copied to the other eleven and recorded in LastSelection. The
' First, Last, Previous and Next buttons then move LastSelection, and its values are shown in the
' status bar. The chosen UI language is saved to an ini file and applied in the constructor before
' the designer controls are built.
Imports System
Imports System.Drawing.Printing
Imports System.IO
Imports System.IO.Ports
Imports System.Collections
Imports System.Windows.Forms
Imports System.Threading
Partial Public Class Statistics
    Inherits System.Windows.Forms.Form

    Public LineCount As Integer = 0
    Private LineUpdateCount As Integer = 0
    Public ChartCount As Integer = 0
    Private FileName As String = ""
    Public ProcessFilename As String = ""
    'グラフ表示用チャンネルデータ１行
    Private PkPrs(34) As ArrayList
    Private PkTime(34) As ArrayList
    Private TsecDat(34) As ArrayList
    Private EjctDat(34) As ArrayList
    Private IntegDat(34) As ArrayList
    Private IntegPkDat(34) As ArrayList
    Private SectionAve(34) As ArrayList
    Private SectionInteg1(34) As ArrayList
    Private SectionInteg2(34) As ArrayList
    Private PointMoni(34) As ArrayList
    Private EjectMoni(34) As ArrayList
    Private RiseTime(34) As ArrayList
    Private Falltime(34) As ArrayList
    Private Undercount(34) As ArrayList
    Public ProcessPkPrs(34) As ArrayList
    Public ProcessIntegDat(34) As ArrayList
    Public processmode As Integer = 0
    Public processsettinglordfirstcount As Integer = 0
    Public MemoryLine(34) As ArrayList
    Private FormColumns As Integer = 1
    Private MinimumHeight As Integer = 100
    ''' <summary>
    ''' When True, the First and Last buttons push the new cursor position to all twelve charts
    ''' rather than only the selected one.
    ''' </summary>
    Private Connection As Boolean = True
    Private inferredHour As Integer = 0
    Private previousMinute As Integer = 0
    Private msgboxvisible As Boolean = True
    ''' <summary>
    ''' Folder under the user's local application data; WriteCulture creates it when it does not
    ''' exist yet.
    ''' </summary>
    Private inipath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) + "\Sydazo\TrendViewer"
    Private inifile As String = inipath + "\TrendViewer.ini"
    Public ModuleNumber As Integer = 1
    Private CH_MaxcountLog As Integer = 0

    ''' <summary>
    ''' Switches to measurement mode: live polling by Timer1 is turned on, and the window title
    ''' shows the full FileName.
    ''' </summary>
    Private Sub 計測ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 計測ToolStripMenuItem.Click

        Timer1.Enabled = True
        Me.Text = My.Resources.MMS計測データ & " " & FileName
        計測ToolStripMenuItem.Checked = True
        統計ToolStripMenuItem.Checked = False
        ProcessOperationmode = False

    End Sub

    ''' <summary>
    ''' Switches to statistics mode: polling stops, so the charts keep the data already read, and
    ''' the title shows the file name without its extension.
    ''' </summary>
    Private Sub 統計ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 統計ToolStripMenuItem.Click
        Timer1.Enabled = False
        Me.Text = My.Resources.MMS統計データ & " " & Path.GetFileNameWithoutExtension(FileName)

        統計ToolStripMenuItem.Checked = True
        計測ToolStripMenuItem.Checked = False
        ProcessOperationmode = True
    End Sub

    ''' <summary>
    ''' Data is read before both chart refreshes so the redraw uses the newest lines; nothing
    ''' happens until a file name has been set.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If FileName <> "" Then
            ReadSr()
            ChartUpdate()
            ChartUpdateLine()

        End If
    End Sub

    ''' <summary>
    ''' Copies the given chart's title, current values, time stamp and shot number into the four
    ''' status labels.
    ''' </summary>
    Private Sub ChartValueStatusUpdate(ByRef sender As StatisticsChartControl)

        With sender
            ToolStripStatusLabel1.Text = .Chart1.Titles(0).Text
            Dim statusText As String
            Dim values As Double() = .Value
            statusText = ""
            ' Values from index 1 to 32 are joined with "/"; the slash is left out only when i
            ' equals values.Length - 1, so with 33 values the text ends without one, while with
            ' more values a trailing slash remains.
            For i As Integer = 1 To 32
                statusText += values(i).ToString()
                If i <> values.Length - 1 Then statusText += "/"
            Next
            ToolStripStatusLabel2.Text = statusText
            ' CursorPositon counts from 1 while DateTime and ShotNo are indexed from 0, so cursor
            ' position 1 reads element 0.
            ToolStripStatusLabel3.Text = DateTime(.CursorPositon - 1)
            ToolStripStatusLabel4.Text = ShotNo(.CursorPositon - 1)
        End With

    End Sub
    'Firstボタン
    Public Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        If FileName <> "" Then
            With LastSelection
                ' Moves the selected chart's cursor back by one IntervalX step.
                .CursorPositon -= LastSelection.IntervalX
                If Connection = True Then
                    Dim chart As StatisticsChartControl
                    For i As Integer = 1 To 12
                        chart = FlowLayoutPanel1.Controls("StatisticsChartControl" & i)
                        ' A chart still at position 0 is first set to 1 before it receives the
                        ' shared position.
                        If chart.CursorPositon = 0 Then
                            chart.CursorPositon = 1
                        End If
                        chart.CursorPositon = LastSelection.CursorPositon

                    Next
                End If
            End With
            ChartValueStatusUpdate(LastSelection)
        End If
    End Sub
    'Lastボタン
    Public Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        If FileName <> "" Then
            With LastSelection
                ' Moves the selected chart's cursor forward by one IntervalX step and, when
                ' linked, copies that position to every chart.
                .CursorPositon += LastSelection.IntervalX
                If Connection = True Then
                    Dim chart As StatisticsChartControl
                    For i As Integer = 1 To 12
                        chart = FlowLayoutPanel1.Controls("StatisticsChartControl" & i)
                        chart.CursorPositon = LastSelection.CursorPositon
                    Next
                End If
            End With
            ChartValueStatusUpdate(LastSelection)
        End If
    End Sub

    'Previousボタン　前のデータにカーソルを移動
    Public Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click

        With LastSelection
            ' The selected chart finds the previous point itself, using its own Standard and
            ' Tolerance values as the matching criteria.
            .PreviousValue(.Standard, .Tolerance)
        End With
    End Sub
    'Nextボタン　次のデータにカーソルを移動
    Public Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        With LastSelection
            ' Same as Previous but searching forward from the cursor.
            .NextValue(.Standard, .Tolerance)
        End With
    End Sub

    Private Sub StatisticsChartControl_AxisViewChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatisticsChartControl1.AxisViewChanged, StatisticsChartControl2.AxisViewChanged, StatisticsChartControl3.AxisViewChanged, StatisticsChartControl4.AxisViewChanged, StatisticsChartControl5.AxisViewChanged, StatisticsChartControl6.AxisViewChanged, StatisticsChartControl7.AxisViewChanged, StatisticsChartControl8.AxisViewChanged, StatisticsChartControl9.AxisViewChanged, StatisticsChartControl10.AxisViewChanged, StatisticsChartControl11.AxisViewChanged, StatisticsChartControl12.AxisViewChanged

        ' The handler is wired only to the twelve chart controls, so the cast succeeds for every
        ' sender; the chart being scrolled or zoomed becomes the target of the navigation buttons.
        Dim selected As StatisticsChartControl = DirectCast(sender, StatisticsChartControl)
        LastSelection = selected

        Dim chart As StatisticsChartControl
        For i As Integer = 1 To 12
            chart = FlowLayoutPanel1.Controls("StatisticsChartControl" & i)
            If chart IsNot selected Then
                With chart
                    With .Chart1.ChartAreas(0)
                        ' Position, view size and margin setting are copied so all charts show the
                        ' same X range as the one the user moved.
                        .AxisX.ScaleView.Position = selected.Chart1.ChartAreas(0).AxisX.ScaleView.Position
                        .AxisX.ScaleView.Size = selected.Chart1.ChartAreas(0).AxisX.ScaleView.Size
                        .AxisX.IsMarginVisible = selected.Chart1.ChartAreas(0).AxisX.IsMarginVisible
                    End With
                End With
            End If
        Next
    End Sub

    Private Sub StatisticsChartControl_CursorPositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatisticsChartControl1.CursorPositionChanged, StatisticsChartControl2.CursorPositionChanged, StatisticsChartControl3.CursorPositionChanged, StatisticsChartControl4.CursorPositionChanged, StatisticsChartControl5.CursorPositionChanged, StatisticsChartControl6.CursorPositionChanged, StatisticsChartControl7.CursorPositionChanged, StatisticsChartControl8.CursorPositionChanged, StatisticsChartControl9.CursorPositionChanged, StatisticsChartControl10.CursorPositionChanged, StatisticsChartControl11.CursorPositionChanged, StatisticsChartControl12.CursorPositionChanged


        ' Cursor moves are mirrored the same way, but the status bar is updated only once a file
        ' is open, since it reads DateTime and ShotNo.
        Dim selected As StatisticsChartControl = DirectCast(sender, StatisticsChartControl)
        LastSelection = selected
        Dim chart As StatisticsChartControl
        For i As Integer = 1 To 12
            chart = FlowLayoutPanel1.Controls("StatisticsChartControl" & i)
            If chart IsNot selected Then
                With chart
                    With .Chart1.ChartAreas(0)
                        .CursorX.Position = selected.Chart1.ChartAreas(0).CursorX.Position
                    End With
                End With
            End If
        Next
        If FileName <> "" Then
            ChartValueStatusUpdate(selected)
        End If
    End Sub

    Private Sub 印刷ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 印刷ToolStripMenuItem.Click
        With PrintForm1
            ' Shows a print preview of the form's client area instead of sending it straight to a
            ' printer.
            .PrintAction = PrintAction.PrintToPreview
            .Print(Me, PowerPacks.Printing.PrintForm.PrintOption.ClientAreaOnly)
        End With
    End Sub

    Private Sub バージョンToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' The language handlers save the culture for this form and for ProcessForm, then show a
    ''' notice; the running UI culture is not changed here, since only the constructor applies it.
    ''' </summary>
    Private Sub EnglishToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.Click
        Dim culture As String = "en-US"
        WriteCulture(culture)
        ProcessForm.ProcessFormWriteCulture(culture)
        LanguageMsg()

    End Sub
    Private Sub 日本語ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 日本語ToolStripMenuItem.Click
        Dim culture As String = "ja-JP"
        WriteCulture(culture)
        ProcessForm.ProcessFormWriteCulture(culture)
        LanguageMsg()
    End Sub
    ''' <summary>
    ''' OpenMode.Output replaces the whole ini file, so it always holds a single line with the last
    ''' chosen culture.
    ''' </summary>
    Private Sub WriteCulture(ByVal culture As String)
        If My.Computer.FileSystem.DirectoryExists(inipath) Then
        Else
            System.IO.Directory.CreateDirectory(inipath)
        End If

        Dim filenum As Integer = FreeFile()
        FileOpen(filenum, inifile, OpenMode.Output)

        PrintLine(filenum, culture)
        FileClose(filenum)
    End Sub
    Private Sub LanguageMsg()
        MsgBox(My.Resources.LanguageMsg, , "Language")
    End Sub

    Public Sub New()

        ' The culture is applied before InitializeComponent so the designer's localized resources
        ' load in that language; if the ini file is missing, the system UI culture stays in place.
        If My.Computer.FileSystem.FileExists(inifile) Then
            Dim culture As String = "ja-JP"

            Dim filenum As Integer = FreeFile()
            FileOpen(filenum, inifile, OpenMode.Input)
            ' The last line read wins, and an empty file leaves the default "ja-JP".
            While Not EOF(filenum)
                culture = LineInput(filenum)
            End While
            FileClose(filenum)
            My.Application.ChangeUICulture(culture)
        End If
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub 中文ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 中文ToolStripMenuItem.Click
        Dim culture As String = "zh-TW"
        WriteCulture(culture)
        ProcessForm.ProcessFormWriteCulture(culture)
        LanguageMsg()
    End Sub

    Private Sub 中文ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 中文ToolStripMenuItem1.Click
        Dim culture As String = "zh-CN"
        WriteCulture(culture)
        ProcessForm.ProcessFormWriteCulture(culture)
        LanguageMsg()
    End Sub

    Private Sub StatisticsChartControl3_Load(sender As Object, e As EventArgs) Handles StatisticsChartControl3.Load

    End Sub
End Class
