Imports System.Threading
Imports TrendViewer
Imports R = TrendViewer.My.Resources.Resources

''' <summary>The Language menus write the ini file; the next start shows that language.</summary>
Public Class LanguageTests

    ''' <summary>
    ''' The ini file sits under the user's local application data folder. The test reads its last
    ''' line as the saved culture name and deletes the file in the Finally block, so a failed
    ''' assertion still leaves no saved language behind.
    ''' </summary>
    Private Shared ReadOnly Ini As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Sydazo", "TrendViewer", "TrendViewer.ini")

    <Fact>
    Public Sub LanguageChoiceAppliesAtTheNextStart()
        Try
            Dim shown As New List(Of String)
            Ui.Run(Sub()
                       ' Each run takes the default instance from My.MyProject.Forms, the instance
                       ' the application shows at start.
                       Dim f As Statistics = TrendViewer.My.MyProject.Forms.Statistics
                       f.Show()
                       Ui.Answering(Sub() f.EnglishToolStripMenuItem.PerformClick(), Ui.Reply("OK", shown))
                   End Sub)
            Assert.Equal("en-US", IO.File.ReadAllLines(Ini).Last())
            Ui.Run(Sub()
                       Dim f As Statistics = TrendViewer.My.MyProject.Forms.Statistics
                       ' This is checked before Show: the menu text is already English when the
                       ' default instance is created, so the saved language takes effect when the
                       ' form is built, not on load.
                       Assert.Equal("File", f.ファイルToolStripMenuItem.Text)
                       f.Show()
                       Assert.Equal("MMS statistics data", f.Text)
                       Assert.Equal("Integral", f.StatisticsChartControl1.Chart1.Titles(0).Text)
                       Assert.Equal("Axis settings", f.StatisticsChartControl1.座標軸設定ToolStripMenuItem.Text)
                       f.プロセスToolStripMenuItem.PerformClick()
                       Dim p As ProcessForm = Application.OpenForms.OfType(Of ProcessForm)().Single()
                       Assert.Equal("Load", p.読込ToolStripMenuItem.Text)
                       Ui.Answering(Sub() p.中文ToolStripMenuItem1.PerformClick(), Ui.Reply("OK", shown))
                   End Sub)
            ' Both notices go into one list, one per run. The second, raised after 中文 was picked,
            ' is still the English text, so the new choice did not change the windows already
            ' running.
            Assert.Equal("The language applies at the next start.", shown(0))
            Assert.Equal(shown(0), shown(1))
            Assert.Equal("zh-CN", IO.File.ReadAllLines(Ini).Last())
            Ui.Run(Sub()
                       ' A fresh ProcessForm built after the ini file names zh-CN must now carry
                       ' the Chinese texts.
                       Dim f As ProcessForm = New ProcessForm()
                       Assert.Equal("读取", f.読込ToolStripMenuItem.Text)
                       Assert.Equal("预定生产数", f.Label3.Text)
                   End Sub)
        Finally
            IO.File.Delete(Ini)
        End Try
    End Sub

End Class
