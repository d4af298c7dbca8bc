' Refreshes the statistics form's twelve charts from per-channel data lists, doing work only when
' LineCount has grown past LineUpdateCount. ChartCount is the row cursor that every chart shares.
' Unless 計測ToolStripMenuItem is checked, each chart is cleared and rebuilt from row 0; otherwise
' only rows from ChartCount on are appended. Rows whose ShotNGJudge entry is "NG" get an enlarged
' crimson marker on every channel chart. ChartCount then moves one past the last row added, each
' chart's X view scrolls to end there, and either TableUpdate runs or a message naming FileName is
' shown.
Partial Public Class Statistics
    Inherits System.Windows.Forms.Form


#Region "ChartUpdate"
    ''' <summary>
    ''' Charts 1 to 11 each draw one list per channel, with channel i going to the series named
    ''' "Series" &amp; i. Chart 12 draws the single Interval list into "Series1". Every list is read
    ''' by row index starting at ChartCount, and ShotNGJudge is read with that same row index, so
    ''' the lists and ShotNGJudge are expected to share row numbering.
    ''' </summary>
    Private Sub ChartUpdate()
        Dim j As Integer
        ' If no loop below adds a row, lastRow stays at ChartCount, so ChartCount still moves
        ' forward by one at the end.
        Dim lastRow As Integer = ChartCount

        '最新のデータに更新します
        If LineCount > LineUpdateCount Then

            ' While this menu item is checked, the existing points are kept and new rows are
            ' appended to them. Otherwise every series is cleared and every row is added again.
            If 計測ToolStripMenuItem.Checked Then
                GoTo Skip
            End If
            ' Only this first clearing block resets ChartCount, and the later blocks rely on it.
            ' lastRow was captured before this reset, so if no list has any rows, ChartCount ends
            ' at the old value plus one rather than at 1.
            ChartCount = 0
            ' A fixed 32 series are cleared on each chart, while the fill loops below use
            ' ModuleNumber * 8 series, eight per module. For example, ModuleNumber 2 fills Series1
            ' to Series16 and leaves Series17 to Series32 empty, and ModuleNumber 4 uses all 32.
            For j = 1 To 32
                StatisticsChartControl1.Chart1.Series("Series" & j).Points.Clear()
                ' A series-wide marker size of 1 keeps ordinary points small, and the NG branch
                ' below overrides it per point.
                StatisticsChartControl1.Chart1.Series("Series" & j).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                StatisticsChartControl1.Chart1.Series("Series" & j).MarkerSize = 1
            Next j


Skip:
            Dim i As Integer
            Dim l As Integer
            Dim m As Integer
            Dim n As Integer
            Dim o As Integer
            Dim p As Integer
            Dim q As Integer
            Dim r As Integer
            Dim s As Integer
            Dim u As Integer
            Dim v As Integer
            Dim w As Integer

            ' The channel index i is both the list index and the series number, so IntegDat(i)
            ' feeds "Series" & i, and IntegDat is read from index 1 upward.
            For i = 1 To ModuleNumber * 8
                ' Starting at ChartCount makes this an append of the rows not yet drawn. In
                ' rebuild mode ChartCount is 0, so every row is drawn again. If a list has no rows
                ' at or past ChartCount, the body never runs and lastRow is left as it was.
                For l = ChartCount To IntegDat(i).Count - 1
                    StatisticsChartControl1.Chart1.Series("Series" & i).Points.Add(IntegDat(i)(l))

                    ' ShotNGJudge is indexed by the same row number as the data list, so a row
                    ' judged "NG" is highlighted on every channel of every chart that has that
                    ' row.
                    If ShotNGJudge(l) = "NG" Then '行全体をNG判定
                        ' In append mode the clear block, which also sets Circle, is skipped. This
                        ' assignment is then what gives the series its circle marker style.
                        StatisticsChartControl1.Chart1.Series("Series" & i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        ' Points(l) assumes the series held exactly l points before this Add, so
                        ' that the point index matches the row index. Clearing the series sets
                        ' ChartCount to 0 above, which keeps that true.
                        StatisticsChartControl1.Chart1.Series("Series" & i).Points(l).MarkerSize = 5
                        ' Point-level size and color take precedence over the series-wide size of
                        ' 1, so only NG rows stand out.
                        StatisticsChartControl1.Chart1.Series("Series" & i).Points(l).MarkerColor = Color.Crimson
                    End If
                    ' lastRow records the last row index added. Whichever loop runs last decides the
                    ' new ChartCount.
                    lastRow = l
                Next l
            Next i
            ' This is the same test as for chart 1, so charts 2 to 11 are cleared exactly when
            ' chart 1 was, and ChartCount is already 0 by then.
            If 計測ToolStripMenuItem.Checked Then
                GoTo Skip2
            End If
            For j = 1 To 32
                StatisticsChartControl2.Chart1.Series("Series" & j).Points.Clear()
                StatisticsChartControl2.Chart1.Series("Series" & j).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                StatisticsChartControl2.Chart1.Series("Series" & j).MarkerSize = 1
            Next j


Skip2:

            ' Chart 2 repeats the chart 1 pattern with PkPrs, using the same ChartCount start row
            ' and ShotNGJudge index. Charts 3 to 11 below do the same with their own lists.
            For i = 1 To ModuleNumber * 8
                For m = ChartCount To PkPrs(i).Count - 1
                    StatisticsChartControl2.Chart1.Series("Series" & i).Points.Add(PkPrs(i)(m))

                    If ShotNGJudge(m) = "NG" Then '行全体をNG判定
                        StatisticsChartControl2.Chart1.Series("Series" & i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        StatisticsChartControl2.Chart1.Series("Series" & i).Points(m).MarkerSize = 5
                        StatisticsChartControl2.Chart1.Series("Series" & i).Points(m).MarkerColor = Color.Crimson

                    End If
                    lastRow = m
                Next m
            Next i
            If 計測ToolStripMenuItem.Checked Then
                GoTo Skip3
            End If
            For j = 1 To 32
                StatisticsChartControl3.Chart1.Series("Series" & j).Points.Clear()
                StatisticsChartControl3.Chart1.Series("Series" & j).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                StatisticsChartControl3.Chart1.Series("Series" & j).MarkerSize = 1
            Next j


Skip3:

            For i = 1 To ModuleNumber * 8
                For n = ChartCount To IntegPkDat(i).Count - 1
                    StatisticsChartControl3.Chart1.Series("Series" & i).Points.Add(IntegPkDat(i)(n))

                    If ShotNGJudge(n) = "NG" Then '行全体をNG判定
                        StatisticsChartControl3.Chart1.Series("Series" & i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        StatisticsChartControl3.Chart1.Series("Series" & i).Points(n).MarkerSize = 5
                        StatisticsChartControl3.Chart1.Series("Series" & i).Points(n).MarkerColor = Color.Crimson
                    End If
                    lastRow = n
                Next n
            Next i
            If 計測ToolStripMenuItem.Checked Then
                GoTo Skip4
            End If
            For j = 1 To 32
                StatisticsChartControl4.Chart1.Series("Series" & j).Points.Clear()
                StatisticsChartControl4.Chart1.Series("Series" & j).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                StatisticsChartControl4.Chart1.Series("Series" & j).MarkerSize = 1
            Next j


Skip4:

            For i = 1 To ModuleNumber * 8
                For o = ChartCount To PkTime(i).Count - 1
                    StatisticsChartControl4.Chart1.Series("Series" & i).Points.Add(PkTime(i)(o))

                    If ShotNGJudge(o) = "NG" Then '行全体をNG判定
                        StatisticsChartControl4.Chart1.Series("Series" & i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        StatisticsChartControl4.Chart1.Series("Series" & i).Points(o).MarkerSize = 5
                        StatisticsChartControl4.Chart1.Series("Series" & i).Points(o).MarkerColor = Color.Crimson
                    End If
                    lastRow = o
                Next o
            Next i
            If 計測ToolStripMenuItem.Checked Then
                GoTo Skip5
            End If
            For j = 1 To 32
                StatisticsChartControl5.Chart1.Series("Series" & j).Points.Clear()
                StatisticsChartControl5.Chart1.Series("Series" & j).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                StatisticsChartControl5.Chart1.Series("Series" & j).MarkerSize = 1
            Next j


Skip5:

            For i = 1 To ModuleNumber * 8
                For p = ChartCount To SectionAve(i).Count - 1
                    StatisticsChartControl5.Chart1.Series("Series" & i).Points.Add(SectionAve(i)(p))

                    If ShotNGJudge(p) = "NG" Then '行全体をNG判定
                        StatisticsChartControl5.Chart1.Series("Series" & i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        StatisticsChartControl5.Chart1.Series("Series" & i).Points(p).MarkerSize = 5
                        StatisticsChartControl5.Chart1.Series("Series" & i).Points(p).MarkerColor = Color.Crimson
                    End If
                    lastRow = p
                Next p
            Next i
            If 計測ToolStripMenuItem.Checked Then
                GoTo Skip6
            End If
            For j = 1 To 32
                StatisticsChartControl6.Chart1.Series("Series" & j).Points.Clear()
                StatisticsChartControl6.Chart1.Series("Series" & j).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                StatisticsChartControl6.Chart1.Series("Series" & j).MarkerSize = 1
            Next j


Skip6:

            For i = 1 To ModuleNumber * 8
                For q = ChartCount To SectionInteg1(i).Count - 1
                    StatisticsChartControl6.Chart1.Series("Series" & i).Points.Add(SectionInteg1(i)(q))

                    If ShotNGJudge(q) = "NG" Then '行全体をNG判定
                        StatisticsChartControl6.Chart1.Series("Series" & i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        StatisticsChartControl6.Chart1.Series("Series" & i).Points(q).MarkerSize = 5
                        StatisticsChartControl6.Chart1.Series("Series" & i).Points(q).MarkerColor = Color.Crimson
                    End If
                    lastRow = q
                Next q
            Next i
            If 計測ToolStripMenuItem.Checked Then
                GoTo Skip7
            End If
            For j = 1 To 32
                StatisticsChartControl7.Chart1.Series("Series" & j).Points.Clear()
                StatisticsChartControl7.Chart1.Series("Series" & j).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                StatisticsChartControl7.Chart1.Series("Series" & j).MarkerSize = 1
            Next j


Skip7:

            For i = 1 To ModuleNumber * 8
                For r = ChartCount To SectionInteg2(i).Count - 1
                    StatisticsChartControl7.Chart1.Series("Series" & i).Points.Add(SectionInteg2(i)(r))

                    If ShotNGJudge(r) = "NG" Then '行全体をNG判定
                        StatisticsChartControl7.Chart1.Series("Series" & i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        StatisticsChartControl7.Chart1.Series("Series" & i).Points(r).MarkerSize = 5
                        StatisticsChartControl7.Chart1.Series("Series" & i).Points(r).MarkerColor = Color.Crimson
                    End If
                    lastRow = r
                Next r
            Next i
            If 計測ToolStripMenuItem.Checked Then
                GoTo Skip8
            End If
            For j = 1 To 32
                StatisticsChartControl8.Chart1.Series("Series" & j).Points.Clear()
                StatisticsChartControl8.Chart1.Series("Series" & j).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                StatisticsChartControl8.Chart1.Series("Series" & j).MarkerSize = 1
            Next j


Skip8:

            For i = 1 To ModuleNumber * 8
                For s = ChartCount To PointMoni(i).Count - 1
                    StatisticsChartControl8.Chart1.Series("Series" & i).Points.Add(PointMoni(i)(s))

                    If ShotNGJudge(s) = "NG" Then '行全体をNG判定
                        StatisticsChartControl8.Chart1.Series("Series" & i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        StatisticsChartControl8.Chart1.Series("Series" & i).Points(s).MarkerSize = 5
                        StatisticsChartControl8.Chart1.Series("Series" & i).Points(s).MarkerColor = Color.Crimson
                    End If
                    lastRow = s
                Next s
            Next i
            If 計測ToolStripMenuItem.Checked Then
                GoTo Skip9
            End If
            For j = 1 To 32
                StatisticsChartControl9.Chart1.Series("Series" & j).Points.Clear()
                StatisticsChartControl9.Chart1.Series("Series" & j).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                StatisticsChartControl9.Chart1.Series("Series" & j).MarkerSize = 1
            Next j


Skip9:

            For i = 1 To ModuleNumber * 8
                For u = ChartCount To EjctDat(i).Count - 1
                    StatisticsChartControl9.Chart1.Series("Series" & i).Points.Add(EjctDat(i)(u))

                    If ShotNGJudge(u) = "NG" Then '行全体をNG判定
                        StatisticsChartControl9.Chart1.Series("Series" & i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        StatisticsChartControl9.Chart1.Series("Series" & i).Points(u).MarkerSize = 5
                        StatisticsChartControl9.Chart1.Series("Series" & i).Points(u).MarkerColor = Color.Crimson
                    End If
                    lastRow = u
                Next u
            Next i
            If 計測ToolStripMenuItem.Checked Then
                GoTo Skip10
            End If
            For j = 1 To 32
                StatisticsChartControl10.Chart1.Series("Series" & j).Points.Clear()
                StatisticsChartControl10.Chart1.Series("Series" & j).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                StatisticsChartControl10.Chart1.Series("Series" & j).MarkerSize = 1
            Next j


Skip10:

            For i = 1 To ModuleNumber * 8
                For v = ChartCount To RiseTime(i).Count - 1
                    StatisticsChartControl10.Chart1.Series("Series" & i).Points.Add(RiseTime(i)(v))

                    If ShotNGJudge(v) = "NG" Then '行全体をNG判定
                        StatisticsChartControl10.Chart1.Series("Series" & i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        StatisticsChartControl10.Chart1.Series("Series" & i).Points(v).MarkerSize = 5
                        StatisticsChartControl10.Chart1.Series("Series" & i).Points(v).MarkerColor = Color.Crimson
                    End If
                    lastRow = v
                Next v
            Next i
            If 計測ToolStripMenuItem.Checked Then
                GoTo Skip11
            End If
            For j = 1 To 32
                StatisticsChartControl11.Chart1.Series("Series" & j).Points.Clear()
                StatisticsChartControl11.Chart1.Series("Series" & j).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                StatisticsChartControl11.Chart1.Series("Series" & j).MarkerSize = 1
            Next j


Skip11:

            For i = 1 To ModuleNumber * 8
                ' Falltime is the last per-channel list. When it has new rows and Interval has
                ' none, its last row index is what sets ChartCount.
                For w = ChartCount To Falltime(i).Count - 1
                    StatisticsChartControl11.Chart1.Series("Series" & i).Points.Add(Falltime(i)(w))

                    If ShotNGJudge(w) = "NG" Then '行全体をNG判定
                        StatisticsChartControl11.Chart1.Series("Series" & i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        StatisticsChartControl11.Chart1.Series("Series" & i).Points(w).MarkerSize = 5
                        StatisticsChartControl11.Chart1.Series("Series" & i).Points(w).MarkerColor = Color.Crimson
                    End If
                    lastRow = w
                Next w
            Next i

            ' Chart 12 has no menu-item check and no clearing block. Its series is cleared only
            ' when this loop begins at row 0, which happens in rebuild mode or while ChartCount is
            ' still 0. If Interval has no rows at or past ChartCount, the loop never runs and the
            ' old points stay.
            For m = ChartCount To Interval.Count - 1
                If m = 0 Then
                    StatisticsChartControl12.Chart1.Series("Series1").Points.Clear()
                End If
                StatisticsChartControl12.Chart1.Series("Series1").Points.Add(Interval(m))
                ' Interval is the last list to set lastRow when it has new rows, so its length
                ' usually decides ChartCount.
                lastRow = m
            Next m

            ' Example: with ChartCount = 0 and 50 Interval rows, lastRow ends at 49 and ChartCount
            ' becomes 50. The next call then starts at row 50.
            ChartCount = lastRow + 1


            '再描画の為各P.Uのcount配列の最後を現在のカウント数に合わせ、次の取得と同時に描画されるようにする
            With StatisticsChartControl1.Chart1.ChartAreas(0).AxisX.ScaleView
                ' Scrolls the X view so its right edge sits at ChartCount, showing the newest
                ' rows. For example, with ChartCount = 50 and a view Size of 20, Position becomes
                ' 30 and the view spans 30 to 50. When ChartCount is smaller than Size, the value
                ' assigned is negative.
                .Position = ChartCount - .Size
            End With

            With StatisticsChartControl2.Chart1.ChartAreas(0).AxisX.ScaleView
                .Position = ChartCount - .Size
            End With

            With StatisticsChartControl3.Chart1.ChartAreas(0).AxisX.ScaleView
                .Position = ChartCount - .Size
            End With

            With StatisticsChartControl4.Chart1.ChartAreas(0).AxisX.ScaleView
                .Position = ChartCount - .Size
            End With

            With StatisticsChartControl5.Chart1.ChartAreas(0).AxisX.ScaleView
                .Position = ChartCount - .Size
            End With

            With StatisticsChartControl6.Chart1.ChartAreas(0).AxisX.ScaleView
                .Position = ChartCount - .Size
            End With

            With StatisticsChartControl7.Chart1.ChartAreas(0).AxisX.ScaleView
                .Position = ChartCount - .Size
            End With

            With StatisticsChartControl8.Chart1.ChartAreas(0).AxisX.ScaleView
                .Position = ChartCount - .Size
            End With

            With StatisticsChartControl9.Chart1.ChartAreas(0).AxisX.ScaleView
                .Position = ChartCount - .Size
            End With

            With StatisticsChartControl10.Chart1.ChartAreas(0).AxisX.ScaleView
                .Position = ChartCount - .Size
            End With

            With StatisticsChartControl11.Chart1.ChartAreas(0).AxisX.ScaleView
                .Position = ChartCount - .Size
            End With

            ' Chart 12 scrolls by the same ChartCount as the channel charts, so all twelve views
            ' end on the same row.
            With StatisticsChartControl12.Chart1.ChartAreas(0).AxisX.ScaleView
                .Position = ChartCount - .Size
            End With


            ' ChartCount is 1 or less only when lastRow is at most 0. That means the last row
            ' added was row 0, or nothing was added and ChartCount started at 0. In that case
            ' TableUpdate is skipped and the message is shown instead.
            If ChartCount > 1 Then
                TableUpdate()
            Else
                ' The message is built from three resource strings, with FileName placed between
                ' the first two and a line break before the third.
                MsgBox(My.Resources.String7 & FileName & My.Resources.String8 & vbCrLf & My.Resources.String9)
                FileName = ""
            End If

        End If
        ' This runs whether or not the charts were touched, so LineUpdateCount always catches up
        ' to LineCount. The test at the top then skips all work until LineCount grows again.
        LineUpdateCount = LineCount


    End Sub
#End Region
End Class
