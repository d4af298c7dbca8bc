Imports System.Windows.Forms.DataVisualization.Charting
Imports TrendViewer
Imports R = TrendViewer.My.Resources.Resources

''' <summary>The jobs of the Statistics window, driven through its menus, buttons and charts.</summary>
Public Class StatisticsTests

    ''' <summary>
    ''' The application's default settings instance. Tests write values into it and call Save()
    ''' before the form reads them, and read it back after menus and dialogs have stored a choice;
    ''' saved values outlast a single test.
    ''' </summary>
    Private Shared ReadOnly Settings As TrendViewer.My.MySettings = TrendViewer.My.MySettings.Default

    ''' <summary>Starts the window as the program does and opens a log with File > トレンド.</summary>
    Private Shared Function Open(ByVal log As String, ByVal ParamArray answers() As Action(Of Form)) As Statistics
        ' It is taken from My.MyProject.Forms, so it is the same default instance the application
        ' shows.
        Dim f As Statistics = TrendViewer.My.MyProject.Forms.Statistics
        f.Show()
        ' A fixed size keeps the chart layout, and with it the positions on the charts, the same
        ' in every test.
        f.Size = New Size(1200, 900)
        ' The answer for the file dialog is placed first and the caller's answers follow in their
        ' given order. Those answers therefore serve whatever the loading asks after the file is
        ' chosen.
        Ui.Answering(Sub() f.トレンドToolStripMenuItem.PerformClick(), {Ui.OpenFile(log)}.Concat(answers).ToArray())
        Ui.Pump(100)
        Return f
    End Function

    ''' <summary>
    ''' Returns the first Y value of each point of series "Series" &amp; series, in point order; an
    ''' empty series gives an empty array. Series 1 and 2 hold channels 1 and 2, and Series33 and
    ''' Series34 hold the upper and lower limit lines.
    ''' </summary>
    Private Shared Function Ys(ByVal chart As StatisticsChartControl, ByVal series As Integer) As Double()
        Dim points As DataPointCollection = chart.Chart1.Series("Series" & series).Points
        Return Enumerable.Range(0, points.Count).Select(Function(i) points(i).YValues(0)).ToArray()
    End Function

    ''' <summary>
    ''' Looks a chart up by control name in FlowLayoutPanel1. A name that is not there gives
    ''' Nothing, so a wrong number fails at the first member access.
    ''' </summary>
    Private Shared Function Chart(ByVal f As Statistics, ByVal number As Integer) As StatisticsChartControl
        Return f.FlowLayoutPanel1.Controls("StatisticsChartControl" & number)
    End Function

    ''' <summary>
    ''' OnKeyDown is protected, so it is called through reflection on the Control type. This runs
    ''' the form's key handling for that key without a real keystroke or focus.
    ''' </summary>
    Private Shared Sub Key(ByVal f As Form, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New KeyEventArgs(key)})
    End Sub

    ''' <summary>Every kind lands in its chart, NG shots are marked, tables and limit lines drawn.</summary>
    <Fact>
    Public Sub TrendDealsEachKindToItsChartWithTableAndLimitLines()
        Ui.Run(Sub()
                   ' Only chart 1 gets limits here, upper 50 and lower 5. They are saved before
                   ' the log is opened, so the loading draws the lines from them.
                   Settings.memoryupline1 = 50
                   Settings.memorydownline1 = 5
                   Settings.Save()
                   Dim f As Statistics = Open(Ui.Put(Ui.Folder(), "Line1_A_240501.csv", "Line1_A_240501.csv"))
                   ' The title is the resource text, a space, and the log's name without its
                   ' extension.
                   Assert.Equal(R.MMS統計データ & " Line1_A_240501", f.Text)
                   ' Values are kind * 10 + channel + shot / 10; the "-" and "3h" cells of shot 2 are skipped.
                   For kind As Integer = 1 To 11
                       For channel As Integer = 1 To 2
                           ' These copy the loop counters for the lambda below. The Select runs
                           ' inside the assertion of the same pass, so each pass compares with its
                           ' own kind and channel.
                           Dim k As Integer = kind, c As Integer = channel
                           ' The series number equals the channel. For kind 2, channel 1 and shot
                           ' 3 the value is 2 * 10 + 1 + 3 / 10 = 21.3; Math.Round to one decimal
                           ' removes the binary error of s / 10, so exact equality with the loaded
                           ' values holds.
                           Assert.Equal(Enumerable.Range(1, 4).Select(Function(s) Math.Round(k * 10 + c + s / 10, 1)), Ys(Chart(f, kind), channel))
                       Next
                       ' The log has two channels, so Series3 stays empty on every chart checked
                       ' here.
                       Assert.Empty(Ys(Chart(f, kind), 3))
                   Next
                   ' Chart 12 does not follow the rule above: its Series1 holds 31 to 34.
                   Assert.Equal({31.0, 32, 33, 34}, Ys(Chart(f, 12), 1))
                   With f.StatisticsChartControl2.Chart1.Series("Series1")
                       ' Point index 2 is shot 3, the NG shot of the log, so it gets marker size 5
                       ' and Crimson. The OK shot at index 1 keeps an unset, empty marker colour.
                       Assert.Equal(5, .Points(2).MarkerSize)
                       Assert.Equal(Color.Crimson, .Points(2).MarkerColor)
                       Assert.True(.Points(1).MarkerColor.IsEmpty)
                   End With
                   ' Avg, Max, Min and the population sigma of 11.1, 11.2, 11.3, 11.4.
                   Dim row As DataGridViewRow = f.StatisticsChartControl1.DataGridViewStatistics.Rows(0)
                   ' Worked: (11.1 + 11.2 + 11.3 + 11.4) / 4 = 11.25. The deviations are ±0.15 and
                   ' ±0.05, their squares sum to 0.05, and 0.05 / 4 = 0.0125, so sigma is about
                   ' 0.1118. Dividing by 4 rather than 3 is what makes it the population value,
                   ' and six decimals absorb the rounding.
                   Assert.Equal(11.25, CDbl(row.Cells(2).Value), 6)
                   Assert.Equal(11.4, CDbl(row.Cells(3).Value), 6)
                   Assert.Equal(11.1, CDbl(row.Cells(4).Value), 6)
                   Assert.Equal(Math.Sqrt(0.0125), CDbl(row.Cells(5).Value), 6)
                   ' A one-module log gives eight table rows; the nine-channel test below expects
                   ' twice as many.
                   Assert.Equal(8, f.StatisticsChartControl1.DataGridViewStatistics.Rows.Count)
                   ' The limit lines carry one point per shot, so four points each: upper 50 in
                   ' red and lower 5 in blue.
                   Assert.Equal({50.0, 50, 50, 50}, Ys(f.StatisticsChartControl1, 33))
                   Assert.Equal({5.0, 5, 5, 5}, Ys(f.StatisticsChartControl1, 34))
                   Assert.Equal(Color.Red, f.StatisticsChartControl1.Chart1.Series("Series33").Color)
                   Assert.Equal(Color.Blue, f.StatisticsChartControl1.Chart1.Series("Series34").Color)
                   ' A zero limit leaves a single point.
                   Assert.Single(Ys(f.StatisticsChartControl2, 33))
               End Sub)
    End Sub

    ''' <summary>Error paths: a log of one shot is refused; mm:ss times take the hour and the file's date.</summary>
    <Fact>
    Public Sub TrendRefusesOneShotAndInfersHoursFromMinutes()
        Ui.Run(Sub()
                   Dim shown As New List(Of String)
                   ' The single-shot content is given a line log's file name.
                   Dim one As String = Ui.Put(Ui.Folder(), "Line1_A_240501.csv", "one_shot.csv")
                   Dim f As Statistics = Open(one, Ui.Reply("OK", shown))
                   ' The refusal text is String7, the full path, String8, a line break and
                   ' String9, and shown(0) holds it.
                   Assert.Equal(R.String7 & one & R.String8 & vbCrLf & R.String9, shown(0))
                   ' After the refusal the table stays empty.
                   Assert.Equal(0, f.StatisticsChartControl1.DataGridViewStatistics.Rows.Count)
                   ' Button2 steps to the next shot once data is loaded. With no shots it leaves
                   ' ToolStripStatusLabel4 empty instead of failing.
                   f.Button2.PerformClick()
                   Assert.Equal("", f.ToolStripStatusLabel4.Text)
                   ' mmss.csv holds times without an hour. Loading it asks a question made of
                   ' String1 to String4, which is answered Yes.
                   Ui.Answering(Sub() f.トレンドToolStripMenuItem.PerformClick(),
                                Ui.OpenFile(Ui.Put(Ui.Folder(), "Line1_A_240501.csv", "mmss.csv")), Ui.Reply("Yes", shown))
                   Assert.Equal(R.String1 & vbCrLf & R.String2 & vbCrLf & R.String3 & vbCrLf & R.String4, shown(1))
                   ' The date comes from 240501 in the file name and the hours are inferred. 58:40
                   ' and 59:40 get hour 0, and 30:10, whose minutes fall below the 59 before it,
                   ' gets hour 1. f.DateTime is cast to Date for the comparison.
                   Assert.Equal({#5/1/2024 12:58:40 AM#, #5/1/2024 12:59:40 AM#, #5/1/2024 1:30:10 AM#}, f.DateTime.Cast(Of Date)())
               End Sub)
    End Sub

    ''' <summary>A header of nine channels makes two modules: sixteen table rows.</summary>
    <Fact>
    Public Sub NineChannelsMakeTwoModules()
        Ui.Run(Sub()
                   Dim log As String = IO.Path.Combine(Ui.Folder(), "Line9_240501.csv")
                   ' The header has DateTime, Interval, ShotNo and Judge, three filler columns a,
                   ' b and c, then CH1_integral to CH9_integral.
                   Dim header As String = "DateTime,Interval,ShotNo,Judge,a,b,c," & String.Join(",", Enumerable.Range(1, 9).Select(Function(c) "CH" & c & "_integral"))
                   ' Shot s is at 08:00:0s with interval 30, judged OK, and channel c holds c + s.
                   ' The single-digit second keeps the time valid only for s below 10.
                   Dim shot = Function(s As Integer) "2024/05/01 08:00:0" & s & ",30," & s & ",OK,a,b,c," & String.Join(",", Enumerable.Range(1, 9).Select(Function(c) CStr(c + s)))
                   IO.File.WriteAllLines(log, {header, shot(1), shot(2)})
                   Dim f As Statistics = Open(log)
                   ' Nine channels need two modules, and the table grows from 8 to 16 rows.
                   Assert.Equal(2, f.ModuleNumber)
                   Assert.Equal(16, f.StatisticsChartControl1.DataGridViewStatistics.Rows.Count)
                   ' Series9 of chart 1 is channel 9: 9 + 1 = 10 and 9 + 2 = 11.
                   Assert.Equal({10.0, 11}, Ys(f.StatisticsChartControl1, 9))
               End Sub)
    End Sub

    ''' <summary>計測 follows the growing log; 統計 stops following it.</summary>
    <Fact>
    Public Sub LiveModeAppendsNewShotsUntilStatisticsMode()
        Ui.Run(Sub()
                   Dim log As String = Ui.Put(Ui.Folder(), "Line1_A_240501.csv", "Line1_A_240501.csv")
                   Dim f As Statistics = Open(log)
                   ' Index 1 is the first shot row after the header; it serves as the template for
                   ' the appended shots.
                   Dim line As String = IO.File.ReadAllLines(log)(1)
                   f.計測ToolStripMenuItem.PerformClick()
                   ' The copy becomes shot 5 judged NG and is appended as a complete line.
                   IO.File.AppendAllText(log, line.Replace(",1,OK,", ",5,NG,") & vbCrLf)
                   Ui.Pump(1500)
                   ' After 1.5 s of message processing the new shot is on the chart: there are
                   ' five points, and the fifth, at index 4, is marked Crimson as NG.
                   Assert.Equal(5, Ys(f.StatisticsChartControl1, 1).Length)
                   Assert.Equal(Color.Crimson, f.StatisticsChartControl1.Chart1.Series("Series1").Points(4).MarkerColor)
                   ' Once 統計 is chosen, shot 6 appended later no longer reaches the chart and the
                   ' count stays at 5.
                   f.統計ToolStripMenuItem.PerformClick()
                   IO.File.AppendAllText(log, line.Replace(",1,OK,", ",6,OK,") & vbCrLf)
                   Ui.Pump(1200)
                   Assert.Equal(5, Ys(f.StatisticsChartControl1, 1).Length)
               End Sub)
    End Sub

    ''' <summary>A click, the buttons and the arrow keys move the cursor of all twelve charts.</summary>
    <Fact>
    Public Sub CursorMovesOnAllChartsByClickButtonsAndKeys()
        Ui.Run(Sub()
                   Dim f As Statistics = Open(Ui.Put(Ui.Folder(), "Line1_A_240501.csv", "Line1_A_240501.csv"))
                   ' This gives the distinct cursor positions over all twelve charts. A
                   ' single-element result such as {2.0} means every chart agrees.
                   Dim positions = Function() Enumerable.Range(1, 12).Select(Function(i) Chart(f, i).Chart1.ChartAreas(0).CursorX.Position).Distinct().ToArray()
                   ' A click at about a third of chart 3 selects shot 2, and every chart's cursor
                   ' goes there.
                   Ui.Drag(f.StatisticsChartControl3.Chart1, 0.34, 0.34)
                   Assert.Equal({2.0}, positions())
                   ' The status bar shows the clicked chart's title, then its values for shot 2,
                   ' where 31.2 and 32.2 are channels 1 and 2 of kind 3. The shot's time and
                   ' number follow; CStr formats the time with the current culture.
                   Assert.Equal(R.ピーク到達積分値, f.ToolStripStatusLabel1.Text)
                   Assert.StartsWith("31.2/32.2/0/", f.ToolStripStatusLabel2.Text)
                   Assert.Equal(CStr(#5/1/2024 8:00:30 AM#), f.ToolStripStatusLabel3.Text)
                   Assert.Equal("2", f.ToolStripStatusLabel4.Text)
                   ' Button2 steps to the next shot and Left steps back.
                   f.Button2.PerformClick()
                   Assert.Equal({3.0}, positions())
                   Key(f, Keys.Left)
                   Assert.Equal({2.0}, positions())
                   ' With the X axis from 0, a click left of the first shot stands at shot 1.
                   f.StatisticsChartControl3.Chart1.ChartAreas(0).AxisX.Minimum = 0
                   Ui.Drag(f.StatisticsChartControl3.Chart1, 0.05, 0.05)
                   Assert.Equal({1.0}, positions())
                   Assert.Equal("1", f.ToolStripStatusLabel4.Text)
                   ' A row header picks channel 1 (avg 31.25, sigma 0.112): Up finds shot 4, Down shot 1.
                   Dim grid As DataGridView = f.StatisticsChartControl3.DataGridViewStatistics
                   ' Column index -1 gives the row header cell of row 0, the channel 1 row, and
                   ' the click lands 4 pixels inside it.
                   Dim header As Rectangle = grid.GetCellDisplayRectangle(-1, 0, False)
                   ' OnMouseClick is protected, so it is reached through reflection, like
                   ' OnKeyDown in Key.
                   GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid,
                       {New MouseEventArgs(MouseButtons.Left, 1, header.X + 4, header.Y + 4, 0)})
                   Key(f, Keys.Up)
                   Assert.Equal("4", f.ToolStripStatusLabel4.Text)
                   ' Chart 1's cursor follows the selection made through chart 3's table.
                   Assert.Equal(4.0, f.StatisticsChartControl1.Chart1.ChartAreas(0).CursorX.Position)
                   ' Button3 ends at shot 1, which holds 31.1, the smallest channel 1 value.
                   f.Button3.PerformClick()
                   Assert.Equal("1", f.ToolStripStatusLabel4.Text)
               End Sub)
    End Sub

    ''' <summary>A drag on one chart zooms it, and the other eleven take the same view.</summary>
    <Fact>
    Public Sub DragZoomsOneChartAndTheOthersFollow()
        Ui.Run(Sub()
                   Dim f As Statistics = Open(Ui.Put(Ui.Folder(), "Line1_A_240501.csv", "Line1_A_240501.csv"))
                   ' The drag runs from near the left edge to two thirds across chart 5. Every
                   ' chart then shows a view that starts at 1 and is two units wide, so shots 1 to
                   ' 3.
                   Ui.Drag(f.StatisticsChartControl5.Chart1, 0.01, 0.67)
                   For i As Integer = 1 To 12
                       Assert.Equal(1.0, Chart(f, i).Chart1.ChartAreas(0).AxisX.ScaleView.Position)
                       Assert.Equal(2.0, Chart(f, i).Chart1.ChartAreas(0).AxisX.ScaleView.Size)
                   Next
                   ' LastSelection records the dragged chart.
                   Assert.Same(f.StatisticsChartControl5, f.LastSelection)
               End Sub)
    End Sub

    ''' <summary>A click on a channel's check box hides its line; another shows it again.</summary>
    <Fact>
    Public Sub TableCheckBoxHidesAndShowsItsLine()
        Ui.Run(Sub()
                   Dim f As Statistics = Open(Ui.Put(Ui.Folder(), "Line1_A_240501.csv", "Line1_A_240501.csv"))
                   Dim grid As DataGridView = f.StatisticsChartControl1.DataGridViewStatistics
                   ' Column 0 of row 1 is the check box of the second row. A click there hides
                   ' Series2, so the row index plus one gives the series.
                   Dim box As Rectangle = grid.GetCellDisplayRectangle(0, 1, False)
                   Dim click = Sub()
                                   ' The three protected handlers are called in the order a real
                                   ' click raises them: down, up, then click, each at the cell's
                                   ' centre.
                                   For Each name As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
                                       GetType(DataGridView).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid,
                                           {New MouseEventArgs(MouseButtons.Left, 1, box.X + box.Width \ 2, box.Y + box.Height \ 2, 0)})
                                   Next
                               End Sub
                   click()
                   Assert.False(f.StatisticsChartControl1.Chart1.Series("Series2").Enabled)
                   ' The other channel stays visible.
                   Assert.True(f.StatisticsChartControl1.Chart1.Series("Series1").Enabled)
                   click()
                   ' The second click restores the line.
                   Assert.True(f.StatisticsChartControl1.Chart1.Series("Series2").Enabled)
               End Sub)
    End Sub

    ''' <summary>One or two columns of charts, saved, and laid out again on a resize.</summary>
    <Fact>
    Public Sub OneAndTwoColumnLayoutsAreSavedAndFollowResizing()
        Ui.Run(Sub()
                   Dim f As Statistics = TrendViewer.My.MyProject.Forms.Statistics
                   f.Show()
                   ' 列表示 switches to one column and saves FormColumn 1.
                   f.列表示ToolStripMenuItem.PerformClick()
                   Assert.Equal(1, Settings.FormColumn)
                   ' Twelve distinct, ascending tops mean one chart per row, in number order. In
                   ' one column each chart is as tall as the panel.
                   Dim tops = Enumerable.Range(1, 12).Select(Function(i) Chart(f, i).Top).ToArray()
                   Assert.Equal(tops.OrderBy(Function(t) t), tops)
                   Assert.Equal(12, tops.Distinct().Count())
                   Assert.Equal(f.FlowLayoutPanel1.Height, f.StatisticsChartControl1.Height)
                   ' 列表示ToolStripMenuItem1 switches back to two columns and saves 2.
                   f.列表示ToolStripMenuItem1.PerformClick()
                   Assert.Equal(2, Settings.FormColumn)
                   ' The panel fills the window between menu and status bar; the buttons follow the charts.
                   Assert.InRange(f.FlowLayoutPanel1.Top, f.MenuStrip1.Bottom, f.MenuStrip1.Bottom + 4)
                   Assert.InRange(f.FlowLayoutPanel1.Bottom, f.ClientSize.Height - 30, f.StatusStrip1.Top)
                   ' Button1 lies below chart 12 and shares its row with Button4.
                   Assert.True(f.Button1.Top >= f.StatisticsChartControl12.Bottom)
                   Assert.Equal(f.Button1.Top, f.Button4.Top)
                   ' After the resize the two-column layout is computed again.
                   f.Size = New Size(1000, 700)
                   Ui.Pump(100)
                   Assert.Equal(f.StatisticsChartControl1.Top, f.StatisticsChartControl2.Top)
                   Assert.True(f.StatisticsChartControl3.Top > f.StatisticsChartControl2.Top)
                   ' Each chart is half the window width less 20: 1000 \ 2 - 20 = 480.
                   Assert.Equal(1000 \ 2 - 20, f.StatisticsChartControl1.Width)
                   With f.StatisticsChartControl1
                       ' Inside a chart control the table starts where the chart ends and reaches
                       ' the control's right edge.
                       Assert.Equal(.Chart1.Right, .DataGridViewStatistics.Left)
                       Assert.Equal(.Width, .DataGridViewStatistics.Right)
                   End With
                   ' Six rows: each chart is a sixth of the panel, less 9.
                   Assert.Equal(CInt(f.FlowLayoutPanel1.Height / 6 - 9), f.StatisticsChartControl1.Height)
               End Sub)
    End Sub

    ''' <summary>設定 shows or hides charts, saves the choice, and the layout follows.</summary>
    <Fact>
    Public Sub SettingsDialogHidesChartsAndSavesTheChoice()
        Ui.Run(Sub()
                   Dim f As Statistics = TrendViewer.My.MyProject.Forms.Statistics
                   f.Show()
                   Dim titles As New List(Of String)
                   Ui.Answering(Sub() f.設定ToolStripMenuItem.PerformClick(),
                                Sub(d)
                                    ' The dialog is cast to Dialog1. Its twelfth check box is read
                                    ' for its label before chart 5's box is cleared and OK is
                                    ' pressed.
                                    Dim dialog As Dialog1 = d
                                    titles.Add(dialog.CheckBox12.Text)
                                    dialog.CheckBox5.Checked = False
                                    Ui.Press(dialog, "OK")
                                End Sub)
                   ' The twelfth box is labelled with chart 12's title.
                   Assert.Equal(R.トリガ間隔, titles(0))
                   ' Only chart 5 is hidden, and its cleared box is saved as CheckBox5.
                   Assert.False(f.StatisticsChartControl5.Visible)
                   Assert.True(f.StatisticsChartControl6.Visible)
                   Assert.False(Settings.CheckBox5)
                   ' Three charts in two columns take two rows of the panel.
                   f.列表示ToolStripMenuItem1.PerformClick()
                   Ui.Answering(Sub() f.設定ToolStripMenuItem.PerformClick(),
                                Sub(d)
                                    ' Check boxes are found by name anywhere in the dialog, child
                                    ' controls included. Clearing boxes 4 to 12 leaves charts 1 to
                                    ' 3.
                                    For i As Integer = 4 To 12
                                        CType(d.Controls.Find("CheckBox" & i, True)(0), CheckBox).Checked = False
                                    Next
                                    Ui.Press(d, "OK")
                                End Sub)
                   ' Each remaining chart takes half the panel height less 9, rounded by CInt.
                   Assert.Equal(CInt(f.FlowLayoutPanel1.Height / 2 - 9), f.StatisticsChartControl3.Height)
               End Sub)
    End Sub

    ''' <summary>座標軸設定 sets the axis ranges of the chart it was opened from; blank is automatic.</summary>
    <Fact>
    Public Sub AxisDialogSetsTheRangesOfItsChart()
        Ui.Run(Sub()
                   Dim f As Statistics = TrendViewer.My.MyProject.Forms.Statistics
                   f.Show()
                   ' The dialog is opened from chart 4's own menu, so only chart 4 takes the
                   ' ranges.
                   Ui.Answering(Sub() f.StatisticsChartControl4.座標軸設定ToolStripMenuItem.PerformClick(),
                                Sub(d)
                                    Dim dialog As StatisticsChartControlDialog = d
                                    ' X runs from 2 to 3 and Y gets a maximum of 40.5, while the Y
                                    ' minimum is left blank.
                                    dialog.TextBoxXMin.Text = "2"
                                    dialog.TextBoxXMax.Text = "3"
                                    dialog.TextBoxYMax.Text = "40.5"
                                    Ui.Press(dialog, "OK")
                                End Sub)
                   With f.StatisticsChartControl4.Chart1.ChartAreas(0)
                       Assert.Equal(2.0, .AxisX.Minimum)
                       Assert.Equal(3.0, .AxisX.Maximum)
                       ' A blank box gives NaN, which makes the chart library choose that axis
                       ' limit by itself.
                       Assert.True(Double.IsNaN(.AxisY.Minimum))
                       Assert.Equal(40.5, .AxisY.Maximum)
                   End With
                   ' Chart 3, which did not open the dialog, keeps its automatic X minimum.
                   Assert.True(Double.IsNaN(f.StatisticsChartControl3.Chart1.ChartAreas(0).AxisX.Minimum))
               End Sub)
    End Sub

    ''' <summary>閾値線設定 saves the limits, width and colours and redraws Series33/Series34.</summary>
    <Fact>
    Public Sub LimitLineDialogSavesAndRedrawsTheLines()
        Ui.Run(Sub()
                   Dim f As Statistics = Open(Ui.Put(Ui.Folder(), "Line1_A_240501.csv", "Line1_A_240501.csv"))
                   Ui.Answering(Sub() f.StatisticsChartControl1.閾値線設定ToolStripMenuItem.PerformClick(),
                                Sub(d)
                                    Dim dialog As MarkerLineSettings = d
                                    ' Row 7 is chart 8, since the row index plus one gives the
                                    ' chart. Cell 1 is the upper limit 85 and cell 2 the lower
                                    ' limit 80.
                                    dialog.DataGridViewLines.Rows(7).Cells(1).Value = "85"
                                    dialog.DataGridViewLines.Rows(7).Cells(2).Value = "80"
                                    ' Width 3 and index 2 of the first colour box give a black
                                    ' upper line.
                                    dialog.NumericUpDownWidth.Value = 3
                                    dialog.ComboBoxColor1.SelectedIndex = 2
                                    Ui.Press(dialog, "OK")
                                End Sub)
                   ' The upper limit is saved as memoryupline8.
                   Assert.Equal(85.0, Settings.memoryupline8)
                   With f.StatisticsChartControl8.Chart1
                       Assert.Equal({85.0, 85, 85, 85}, Ys(f.StatisticsChartControl8, 33))
                       Assert.Equal({80.0, 80, 80, 80}, Ys(f.StatisticsChartControl8, 34))
                       Assert.Equal(3, .Series("Series33").BorderWidth)
                       Assert.Equal(Color.Black, .Series("Series33").Color)
                       ' The lower line keeps its blue colour.
                       Assert.Equal(Color.Blue, .Series("Series34").Color)
                   End With
               End Sub)
    End Sub

    ''' <summary>
    ''' The wave button opens the shot's waveform, or says it is missing; the arrow keys
    ''' in the waveform window move the Statistics cursor and load the next shot's waveform.
    ''' </summary>
    <Fact>
    Public Sub WaveButtonOpensTheShotsWaveformAndArrowKeysFollow()
        Ui.Run(Sub()
                   Dim dir As String = Ui.Folder()
                   Dim f As Statistics = Open(Ui.Put(dir, "Line1_A_240501.csv", "Line1_A_240501.csv"))
                   ' Waveform files are named as the log plus the shot's HHmmss and its six-digit
                   ' number: 080030 with shot 2 and 080100 with shot 3. Shot 4 gets no file.
                   Ui.Put(dir, "Line1_A_240501_080030_000002.csv", "wave.csv")
                   Ui.Put(dir, "Line1_A_240501_080100_000003.csv", "wave.csv")
                   ' Selecting shot 2 on chart 1 makes the wave button visible.
                   Ui.Drag(f.StatisticsChartControl1.Chart1, 0.34, 0.34)
                   Assert.True(f.StatisticsChartControl1.WaveButton.Visible)
                   f.StatisticsChartControl1.WaveButton.PerformClick()
                   Dim wave As WaveForm = Application.OpenForms.OfType(Of WaveForm)().Single()
                   Assert.Equal("Line1_A_240501_080030_000002", wave.Text)
                   ' Right in the waveform window loads shot 3's file and also moves the
                   ' Statistics cursor to 3.
                   Key(wave, Keys.Right)
                   Assert.Equal("Line1_A_240501_080100_000003", wave.Text)
                   Assert.Equal("3", f.ToolStripStatusLabel4.Text)
                   Dim shown As New List(Of String)
                   ' Shot 4 has no waveform file, so the next Right reports String10 instead.
                   Ui.Answering(Sub() Key(wave, Keys.Right), Ui.Reply("OK", shown))
                   Assert.Equal(R.String10, shown(0))
               End Sub)
    End Sub

    ''' <summary>印刷 previews the client area of Statistics and the whole waveform window.</summary>
    <Fact>
    Public Sub PrintPreviewsAPictureOfTheWindow()
        Ui.Run(Sub()
                   Dim f As Statistics = TrendViewer.My.MyProject.Forms.Statistics
                   f.Show()
                   ' The picture is taken from the screen and clipped to the screen's bounds, as
                   ' PrintForm does. The window is moved to the origin so that it lies fully on
                   ' screen.
                   f.Location = Point.Empty
                   Ui.Pump()
                   f.印刷ToolStripMenuItem.PerformClick()
                   ' The preview is the last form opened.
                   Dim preview As Form = Application.OpenForms.Cast(Of Form)().Last()
                   ' Statistics prints its client area only, so the image size equals ClientSize.
                   Assert.Equal(f.ClientSize, preview.Controls.OfType(Of PictureBox)().Single().Image.Size)
                   f.波形ToolStripMenuItem.PerformClick()
                   Dim wave As WaveForm = Application.OpenForms.OfType(Of WaveForm)().Single()
                   wave.Location = Point.Empty
                   Ui.Pump()
                   wave.印刷ToolStripMenuItem.PerformClick()
                   preview = Application.OpenForms.Cast(Of Form)().Last()
                   ' The waveform window prints whole, so the image has the window's full size.
                   Assert.Equal(wave.Size, preview.Controls.OfType(Of PictureBox)().Single().Image.Size)
                   wave.Close()
                   Assert.False(wave.Visible)
                   ' Closing only hides the waveform window; it is not disposed.
                   Assert.False(wave.IsDisposed)
               End Sub)
    End Sub

    ''' <summary>The waveform file name: log name, the shot's HHmmss and its number in six digits.</summary>
    <Fact>
    Public Sub WaveFileNameJoinsLogNameTimeAndShot()
        Ui.Run(Sub()
                   Dim control As New StatisticsChartControl
                   ' Shot numbers and times are given as two entries each; the second entry is
                   ' shot 42 at 13:05:09.
                   control.SetShotNo(New ArrayList From {7, 42})
                   control.SetDateTime(New ArrayList From {#5/1/2024 8:00:00 AM#, #5/1/2024 1:05:09 PM#})
                   ' Index 2 picks the second entries, so it counts from 1, and the name joins the
                   ' log's base name with 130509 and 000042. The directory keeps its forward
                   ' slash, while a backslash joins it to the new name.
                   Assert.Equal("/data\Line1_A_240501_130509_000042.csv", control.WaveFileName("/data/Line1_A_240501.csv", 2, -2))
               End Sub)
    End Sub

End Class
