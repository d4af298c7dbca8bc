Imports TrendViewer
Imports R = TrendViewer.My.Resources.Resources

''' <summary>The jobs of the Process window, opened from the Statistics window as the program does.</summary>
Public Class ProcessTests

    ''' <summary>
    ''' Opens ProcessForm with 画面切替 > プロセス and loads with 読込 a log in MMS_DATA/Line1_abcdefgh,
    ''' whose settings file is Settings/Line1.xml.
    ''' </summary>
    Private Shared Function Open(Optional ByRef log As String = Nothing) As ProcessForm
        Dim root As String = Ui.Folder()
        Ui.Put(root, "Settings/Line1.xml", "Line1.xml")
        log = Ui.Put(root, "MMS_DATA/Line1_abcdefgh/Line1_A_240501.csv", "Line1_A_240501.csv")
        Dim statistics As Statistics = TrendViewer.My.MyProject.Forms.Statistics
        statistics.Show()
        statistics.プロセスToolStripMenuItem.PerformClick()
        Dim f As ProcessForm = Application.OpenForms.OfType(Of ProcessForm)().Single()
        Assert.True(statistics.IsDisposed)
        Assert.Equal("モード：統計", f.OperationModeLabel.Text)
        Assert.Equal(R.積分値, f.StatisticsChartControl2.Chart1.Titles(0).Text)
        Assert.Equal(R.ピーク値, f.StatisticsChartControl1.Chart1.Titles(0).Text)
        Assert.False(f.Chart2.Titles(0).Visible)
        Ui.Answering(Sub() f.読込ToolStripMenuItem.PerformClick(), Ui.OpenFile(log))
        Return f
    End Function

    ''' <summary>
    ''' The log's integral and peak charts, and from Settings/Line1.xml (2.5 s, 10 shots)
    ''' the progress (3 OK of 10), operating rate (2 s x 5 lines over 90 s), defect rate (1 NG of 4)
    ''' and completion time (2 s x 7 left / 0.75 = 19 s: 0 h 1 min); the same shots across a month
    ''' end give the same operating rate.
    ''' </summary>
    <Fact>
    Public Sub LoadShowsChartsAndProductionProgress()
        Ui.Run(Sub()
                   Dim log As String = Nothing
                   Dim f As ProcessForm = Open(log)
                   With f.StatisticsChartControl2.Chart1.Series("Series2").Points
                       Assert.Equal(4, .Count)
                       Assert.Equal(12.4, .Item(3).YValues(0))
                   End With
                   Assert.Equal(Color.Crimson, f.StatisticsChartControl1.Chart1.Series("Series1").Points(2).MarkerColor)
                   Assert.Equal(21.25, CDbl(f.StatisticsChartControl1.DataGridViewStatistics.Rows(0).Cells(2).Value), 6)
                   Assert.Equal(R.設定ファイル & ":Line1", f.SettingFileNameLabel.Text)
                   Assert.Equal("2.5", f.Cycletime.Text)
                   Assert.Equal("10", f.ProductshotCount.Text)
                   Assert.Equal("30%", f.Label5.Text)
                   Assert.Equal("11%", f.Label8.Text)
                   Assert.Equal("25%", f.Label10.Text)
                   Assert.Equal({30.0, 70}, {f.Chart2.Series(0).Points(0).YValues(0), f.Chart2.Series(0).Points(1).YValues(0)})
                   Assert.Equal(R.String103 & "0" & R.String104 & "1" & R.String105, f.Label11.Text)
                   Assert.True(f.Chart4.Titles(0).Visible)
                   Dim crossing As String = IO.Path.Combine(IO.Path.GetDirectoryName(log), "Line1_B_240430.csv")
                   IO.File.WriteAllText(crossing, IO.File.ReadAllText(log).Replace("2024/05/01 08:00:", "2024/04/30 23:59:").Replace("2024/05/01 08:01:", "2024/05/01 00:00:"))
                   Ui.Answering(Sub() f.読込ToolStripMenuItem.PerformClick(), Ui.OpenFile(crossing))
                   Assert.Equal("11%", f.Label8.Text)
               End Sub)
    End Sub

    ''' <summary>Error paths: a log without shots is refused, and one without its settings file loads without progress.</summary>
    <Fact>
    Public Sub LoadWithoutShotsOrSettingsFileShowsNoProgress()
        Ui.Run(Sub()
                   Dim log As String = Nothing
                   Dim f As ProcessForm = Open(log)
                   Dim empty As String = IO.Path.Combine(IO.Path.GetDirectoryName(log), "Line1_B_240501.csv")
                   IO.File.WriteAllText(empty, IO.File.ReadAllLines(log)(0) & vbCrLf)
                   Dim shown As New List(Of String)
                   Ui.Answering(Sub() f.読込ToolStripMenuItem.PerformClick(), Ui.OpenFile(empty), Ui.Reply("OK", shown))
                   Assert.Equal(R.String7 & empty & R.String8 & vbCrLf & R.String9, shown(0))
                   Dim other As String = log.Replace("Line1_abcdefgh", "Line2_abcdefgh")
                   IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(other))
                   IO.File.Copy(log, other)
                   Ui.Answering(Sub() f.読込ToolStripMenuItem.PerformClick(), Ui.OpenFile(other))
                   Assert.Equal(R.設定ファイル & ":Line2", f.SettingFileNameLabel.Text)
                   Assert.Equal(4, f.StatisticsChartControl2.Chart1.Series("Series1").Points.Count)
                   Assert.True(f.ProcessON)
               End Sub)
    End Sub

    ''' <summary>
    ''' 更新 takes a settings file by hand: 5 s and 4 shots give 75 % progress, 28 % operating
    ''' rate, and with 3 of 4 made the completion label; a schedule already met shows it done; in
    ''' 計測 the log is followed on.
    ''' </summary>
    <Fact>
    Public Sub UpdateButtonRecomputesFromAChosenSettingsFile()
        Ui.Run(Sub()
                   Dim f As ProcessForm = Open()
                   Dim other As String = IO.Path.Combine(Ui.Folder(), "other.xml")
                   IO.File.WriteAllText(other, "<s>" & vbCrLf & "<product_schedule_count>4</product_schedule_count>" & vbCrLf & "<measuringTime>5000</measuringTime>" & vbCrLf & "</s>")
                   Ui.Answering(Sub() f.UpdateButton.PerformClick(), Ui.OpenFile(other))
                   Assert.Equal("5", f.Cycletime.Text)
                   Assert.Equal("4", f.ProductshotCount.Text)
                   Assert.Equal("75%", f.Label5.Text)
                   Assert.Equal("28%", f.Label8.Text)
                   Assert.Equal(Color.WhiteSmoke, f.Label11.BackColor)
                   IO.File.WriteAllText(other, "<product_schedule_count>3</product_schedule_count>" & vbCrLf & "<measuringTime>5000</measuringTime>")
                   Ui.Answering(Sub() f.UpdateButton.PerformClick(), Ui.OpenFile(other))
                   Assert.Equal(R.String103 & R.String106, f.Label11.Text)
                   Assert.Equal(Color.Chartreuse, f.Label11.BackColor)
                   f.計測ToolStripMenuItem.PerformClick()
                   Ui.Answering(Sub() f.UpdateButton.PerformClick(), Ui.OpenFile(other))
                   Assert.True(f.Timer1.Enabled)
               End Sub)
    End Sub

    ''' <summary>計測 appends new shots; coral while the last is NG, light grey again when OK; 統計 stops.</summary>
    <Fact>
    Public Sub MeasurementFollowsTheLogAndColoursNgShots()
        Ui.Run(Sub()
                   Dim log As String = Nothing
                   Dim f As ProcessForm = Open(log)
                   Dim line As String = IO.File.ReadAllLines(log)(4)
                   f.計測ToolStripMenuItem.PerformClick()
                   Assert.Equal("モード:計測", f.OperationModeLabel.Text)
                   IO.File.AppendAllText(log, line.Replace(",4,OK,", ",5,NG,") & vbCrLf)
                   Ui.Pump(1500)
                   Assert.Equal(5, f.StatisticsChartControl2.Chart1.Series("Series1").Points.Count)
                   Assert.Equal(Color.Coral, f.BackColor)
                   Assert.Equal("40%", f.Label10.Text)
                   IO.File.AppendAllText(log, line.Replace(",4,OK,", ",6,OK,") & vbCrLf)
                   Ui.Pump(1500)
                   Assert.Equal(Color.LightGray, f.BackColor)
                   f.統計ToolStripMenuItem.PerformClick()
                   Assert.False(f.Timer1.Enabled)
               End Sub)
    End Sub

    ''' <summary>A click on one chart moves the other's cursor and fills the status bar; the arrow keys as on Statistics.</summary>
    <Fact>
    Public Sub CursorOnOneChartMovesTheOther()
        Ui.Run(Sub()
                   Dim f As ProcessForm = Open()
                   Ui.Drag(f.StatisticsChartControl2.Chart1, 0.67, 0.67)
                   Assert.Equal(3.0, f.StatisticsChartControl1.Chart1.ChartAreas(0).CursorX.Position)
                   Assert.Equal("3", f.ToolStripStatusLabel4.Text)
                   Assert.StartsWith("11.3/12.3/0/", f.ToolStripStatusLabel2.Text)
                   GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New KeyEventArgs(Keys.Right)})
                   Assert.Equal(4.0, f.StatisticsChartControl1.Chart1.ChartAreas(0).CursorX.Position)
                   Assert.Equal("4", f.ToolStripStatusLabel4.Text)
               End Sub)
    End Sub

    ''' <summary>プロセス replaces Statistics by the Process window, 通常画面切替 the reverse.</summary>
    <Fact>
    Public Sub WindowsSwitchBothWays()
        Ui.Run(Sub()
                   Dim statistics As Statistics = TrendViewer.My.MyProject.Forms.Statistics
                   statistics.Show()
                   statistics.計測ToolStripMenuItem.PerformClick()
                   statistics.プロセスToolStripMenuItem.PerformClick()
                   Dim f As ProcessForm = Application.OpenForms.OfType(Of ProcessForm)().Single()
                   Assert.True(f.Visible)
                   Assert.Equal("モード:計測", f.OperationModeLabel.Text)
                   Assert.False(Application.OpenForms.OfType(Of Statistics)().Any())
                   f.通常画面切替ToolStripMenuItem.PerformClick()
                   Assert.True(f.IsDisposed)
                   Assert.True(TrendViewer.My.MyProject.Forms.Statistics.Visible)
               End Sub)
    End Sub

End Class
