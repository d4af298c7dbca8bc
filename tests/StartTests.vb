Imports TrendViewer
Imports R = TrendViewer.My.Resources.Resources

Public Class StartTests

    ''' <summary>S1: the main form as My.Application makes it, with its saved visibility and columns.</summary>
    <Fact>
    Public Sub StatisticsWindowStartsWithTitledChartsAndSavedLayout()
        Ui.Run(Sub()
                   ' The settings are changed and saved before the default instance is taken, so
                   ' the new form reads them when it is created: CheckBox3 False hides chart 3,
                   ' and FormColumn 2 lays the charts out in two columns.
                   TrendViewer.My.MySettings.Default.CheckBox3 = False
                   TrendViewer.My.MySettings.Default.FormColumn = 2
                   TrendViewer.My.MySettings.Default.Save()
                   Dim f As Statistics = TrendViewer.My.MyProject.Forms.Statistics
                   f.Show()
                   ' A fixed size gives a known layout for the row comparisons at the end.
                   f.Size = New Size(1200, 900)
                   Ui.Pump()
                   Assert.Equal(R.MMS統計データ, f.Text)
                   Dim titles() As String = {R.積分値, R.ピーク値, R.ピーク到達積分値, R.ピーク到達時間, R.区間平均値, R.区間積分値1,
                                             R.区間積分値2, R.t秒後圧力値, R.突き出し圧力値, R.上昇時間, R.下降時間, R.トリガ間隔}
                   ' Charts are found by name in FlowLayoutPanel1. Chart i takes titles(i - 1)
                   ' because the array counts from 0, and only chart 3, whose check box was
                   ' cleared, is hidden.
                   For i As Integer = 1 To 12
                       Dim chart As StatisticsChartControl = f.FlowLayoutPanel1.Controls("StatisticsChartControl" & i)
                       Assert.Equal(titles(i - 1), chart.Chart1.Titles(0).Text)
                       Assert.Equal("shot", chart.Chart1.ChartAreas(0).AxisX.Title)
                       Assert.Equal(i <> 3, chart.Visible)
                   Next
                   Assert.Equal("MPa・s", f.StatisticsChartControl1.Chart1.ChartAreas(0).AxisY.Title)
                   ' Only the start of the status text is checked, so whatever follows the version
                   ' does not matter.
                   Assert.StartsWith("Version1.0.0", f.ToolStripStatusLabel6.Text)
                   ' Two columns: chart 1 and chart 2 share a row, chart 4 (after hidden 3) starts the next.
                   Assert.Equal(f.StatisticsChartControl1.Top, f.StatisticsChartControl2.Top)
                   Assert.True(f.StatisticsChartControl4.Top > f.StatisticsChartControl2.Top)
                   Assert.Equal(f.StatisticsChartControl4.Top, f.StatisticsChartControl5.Top)
               End Sub)
    End Sub

End Class
