Imports TrendViewer
Imports R = TrendViewer.My.Resources.Resources

''' <summary>The jobs of the waveform window.</summary>
Public Class WaveFormTests

    ''' <summary>
    ''' File > 波形 opens an empty window; 開く plots each channel against time with its
    ''' peak and integral (sum x 0.5 s); 値表示 puts the values at the cursor in the status bar.
    ''' </summary>
    <Fact>
    Public Sub OpenPlotsEveryChannelWithPeakAndIntegral()
        ' Ui.Run keeps the windows on the shared STA thread and disposes them, with settings
        ' reset, when the test ends.
        Ui.Run(Sub()
                   ' This is a fresh default instance, since the forms of earlier tests were
                   ' disposed.
                   Dim statistics As Statistics = TrendViewer.My.MyProject.Forms.Statistics
                   statistics.Show()
                   statistics.波形ToolStripMenuItem.PerformClick()
                   ' Single fails unless the menu opened exactly one waveform window.
                   Dim f As WaveForm = Application.OpenForms.OfType(Of WaveForm)().Single()
                   Assert.Equal(R.波形, f.Text)
                   Assert.Equal(0, f.StatisticsChartControl1.Chart1.Series("Series1").Points.Count)
                   Dim file As String = Ui.Put(Ui.Folder(), "Line1_A_240501_080030_000002.csv", "wave.csv")
                   ' The modal file dialog is answered by typing the copied file's path and
                   ' pressing Open.
                   Ui.Answering(Sub() f.開くToolStripMenuItem.PerformClick(), Ui.OpenFile(file))
                   ' The title becomes the file name without its extension.
                   Assert.Equal("Line1_A_240501_080030_000002", f.Text)
                   With f.StatisticsChartControl1.Chart1.Series("Series2").Points
                       Assert.Equal(5, .Count)
                       ' The fifth point at 2.0 s means points are 0.5 s apart: index 4 × 0.5 =
                       ' 2.0.
                       Assert.Equal(2.0, .Item(4).XValue)
                       Assert.Equal(6.0, .Item(4).YValues(0))
                   End With
                   Assert.Equal(0, f.StatisticsChartControl1.Chart1.Series("Series3").Points.Count)
                   Dim rows As DataGridViewRowCollection = f.StatisticsChartControl1.DataGridViewStatistics.Rows
                   ' With integral = sum × 0.5, an integral of 5 means the first channel's values
                   ' add up to 10.
                   Assert.Equal({4.0, 5.0}, {CDbl(rows(0).Cells(R.ピーク).Value), CDbl(rows(0).Cells(R.積分値).Value)})
                   Assert.Equal({10.0, 20.0}, {CDbl(rows(1).Cells(R.ピーク).Value), CDbl(rows(1).Cells(R.積分値).Value)})
                   Assert.False(f.StatisticsChartControl1.DataGridViewStatistics.Columns("Sigma").Visible)
                   f.値表示ToolStripMenuItem.PerformClick()
                   Assert.StartsWith("0/10/0/", f.ToolStripStatusLabel1.Text)
               End Sub)
    End Sub

End Class
