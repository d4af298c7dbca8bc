' Loads a measurement log chosen by the user into the statistics form and hands the parsed
' per-channel series to the chart controls. The trend menu handler resets the mode flags and every
' series list, opens the file as a shared read stream and calls ReadSr, ChartUpdate and
' ChartUpdateLine in that order. DataLineRead takes one CSV line at a time. A header line sets
' class-level channel counts per measurement category, and data lines are then split across those
' categories in a fixed order. TableUpdate passes each category's lists to its own chart control.
Imports System.IO


Partial Public Class Statistics
    Inherits System.Windows.Forms.Form

    'TableUpdate
    'Maxcount

    Private Sub DataLineRead(line As String)
        ' These counters are local, so they start again at 1 on every call; channel indices are
        ' therefore 1-based, and slot 0 of each series array is never filled here.
        Dim PkPrsCount As Integer = 1
        Dim IntegPkDatCount As Integer = 1
        Dim PkTimeCount As Integer = 1
        Dim EjctDatCount As Integer = 1
        Dim IntegDatCount As Integer = 1
        Dim SectionAveCount As Integer = 1
        Dim SectionInteg1Count As Integer = 1
        Dim SectionInteg2Count As Integer = 1
        Dim PointMoniCount As Integer = 1
        Dim RiseTimeCount As Integer = 1
        Dim FalltimeCount As Integer = 1
        Dim shotLine As Integer = 0
        Dim cells As Array 'Split使う
        Dim cellCount As Integer
        Dim cell As String
        ' Any line containing "DateTime" is taken as the header. It only updates the class-level
        ' CH_ counts, which later data lines rely on to route their values.
        If line Like "*DateTime*" Then
            Dim headerCells As Array
            Dim headerCellCount As Integer
            headerCells = Split(line, ",")
            headerCellCount = headerCells.Length
            For j = 0 To headerCellCount - 1
                cell = headerCells(j)
                If Trim(cell) = "" Then
                    cell = "0"
                End If
                ' CH_maxcount is cleared for every cell, so error columns and unmatched columns
                ' leave CH_MaxcountLog unchanged.
                CH_maxcount = 0
                ' Each pattern with a leading * matches a suffix, so the order of tests matters:
                ' "CH1_peak_integral" and "CH1_section_integral" also end in "integral", so they
                ' must be tested before "*integral".
                If cell Like "*error" Then
                    CH_errorcount += 1
                ElseIf cell Like "*peak_integral" Then
                    CH_peak_integralcount += 1
                    CH_maxcount = CH_peak_integralcount
                ElseIf cell Like "*peak_time" Then
                    CH_peak_timecount += 1
                    CH_maxcount = CH_peak_timecount
                ElseIf cell Like "*section_average" Then
                    CH_section_averagecount += 1
                    CH_maxcount = CH_section_averagecount
                ElseIf cell Like "*section_integral" Then
                    ' A plain section_integral column and a section_integral_1 column both
                    ' increment the same counter.
                    CH_section_integral1count += 1
                    CH_maxcount = CH_section_integral1count
                ElseIf cell Like "*section_integral_1" Then
                    CH_section_integral1count += 1
                    CH_maxcount = CH_section_integral1count
                ElseIf cell Like "*section_integral_2" Then
                    CH_section_integral2count += 1
                    CH_maxcount = CH_section_integral2count
                    '24行で追加した2019/08/14
                ElseIf cell Like "*integral" Then
                    CH_integralcount += 1
                    CH_maxcount = CH_integralcount
                ElseIf cell Like "*peak" Then
                    CH_peakcount += 1
                    CH_maxcount = CH_peakcount
                ElseIf cell Like "*pointMonitor" Then
                    CH_pointMonitorcount += 1
                    CH_maxcount = CH_pointMonitorcount
                ElseIf cell Like "*eject_Monitor" Then
                    CH_eject_Monitorcount += 1
                    CH_maxcount = CH_eject_Monitorcount
                ElseIf cell Like "*RisingTime" Then
                    CH_RisingTimecount += 1
                    CH_maxcount = CH_RisingTimecount
                ElseIf cell Like "*FallingTime" Then
                    CH_FallingTimecount += 1
                    CH_maxcount = CH_FallingTimecount
                Else
                    Continue For
                End If
                ' CH_MaxcountLog keeps the largest count reached by any single category, e.g. 12
                ' peak columns and 4 integral columns give 12.
                If CH_MaxcountLog < CH_maxcount Then
                    CH_MaxcountLog = CH_maxcount
                End If
            Next
            ' The header holds no shot values. Since cellCount is still 0, the loop below does
            ' nothing.
            shotLine = 0
        Else
            cells = Split(line, ",")
            cellCount = cells.Length
            shotLine = 1
            ' Maps the largest channel count to a module count in blocks of 8 and only ever raises
            ' it: 12 gives 2, 20 gives 3 and 30 gives 4, while 8 or fewer leaves ModuleNumber as
            ' it is.
            If CH_MaxcountLog <= 16 And CH_MaxcountLog > 8 And ModuleNumber <= 1 Then
                ModuleNumber = 2
            ElseIf CH_MaxcountLog <= 24 And CH_MaxcountLog > 16 And ModuleNumber <= 2 Then
                ModuleNumber = 3
            ElseIf CH_MaxcountLog <= 32 And CH_MaxcountLog > 24 And ModuleNumber <= 3 Then
                ModuleNumber = 4
            End If
        End If

        For i = 0 To cellCount - 1
            If (shotLine <> 0) Then
                cell = cells(i)
                If Trim(cell) = "" Then
                    cell = "0"
                End If

                ' Column layout: 0 is the timestamp, 1 the interval, 2 the shot number, 3 the NG
                ' judgement, 4 to 6 are ignored, and 7 onward hold channel values.
                Select Case i
                    Case 0
                        Dim workdate As Date
                        ' A full date that parses is stored directly. Otherwise the text is
                        ' treated as a time without a date.
                        If Date.TryParse(cell, workdate) Then
                            Me.DateTime.Add(CDate(cell))
                        Else
                            ' The warning is shown at most once per file. Yes turns it off for the
                            ' remaining lines, and No clears FileName and abandons this line.
                            If msgboxvisible = True Then

                                If MsgBox(My.Resources.String1 + vbCrLf + My.Resources.String2 + vbCrLf + My.Resources.String3 + vbCrLf + My.Resources.String4, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    msgboxvisible = False
                                Else
                                    'このファイル読み込み中止
                                    FileName = ""
                                    Return
                                End If
                            End If

                            ' The text is taken to start with two minute digits. When the minutes
                            ' drop below the previous row's, the hour advances. For example, 59:40
                            ' followed by 00:15 moves inferredHour from 0 to 1, giving 0:59:40 and
                            ' then 1:00:15 on the date from FileNameDate(FileName).
                            If CInt(cell.Substring(0, 2)) < previousMinute Then
                                inferredHour += 1
                            End If
                            Me.DateTime.Add(CDate(FileNameDate(FileName) & " " & inferredHour & ":" & cell))
                            ' previousMinute and inferredHour persist between calls and are reset
                            ' to 0 by the trend menu handler before each file is read.
                            previousMinute = CInt(cell.Substring(0, 2))
                        End If
                    Case 1
                        ' Interval and ShotNo are also copied into the Process lists, as are
                        ' IntegDat and PkPrs below.
                        Interval.Add(CDbl(cell))
                        ProcessInterval.Add(CDbl(cell))
                    Case 2
                        ShotNo.Add(CInt(cell))
                        ProcessShotNo.Add(CInt(cell))
                    Case 3
                        ShotNGJudge.Add(cell)

                    ' The range 7 To cellCount covers every remaining index, so columns 4 to 6
                    ' fall through the Select untouched.
                    Case 7 To cellCount
                        ' Cells ending in "h" or equal to "-" are skipped without using up a
                        ' channel slot, so the next numeric cell takes that slot.
                        If cell Like "*h" Or cell Like "-" Then
                            Continue For
                        Else


                            ' Values fill the categories in a fixed order, whatever the header
                            ' order: integral, peak, peak_integral, peak_time, section average,
                            ' section integral 1 and 2, point monitor, eject, rising time, then
                            ' falling time. For example, with 2 integral and 3 peak channels,
                            ' cells 7 and 8 go to IntegDat(1) and (2), and cells 9 to 11 go to
                            ' PkPrs(1) to (3). Values beyond the total channel count are dropped.
                            If IntegDatCount <= CH_integralcount Then
                                CHindexcount = IntegDatCount
                                Me.IntegDat(CHindexcount).Add(CDbl(cell))
                                ProcessIntegDat(CHindexcount).Add(CDbl(cell))
                                IntegDatCount += 1
                            ElseIf PkPrsCount <= CH_peakcount Then
                                CHindexcount = PkPrsCount
                                PkPrs(PkPrsCount).Add(CDbl(cell))
                                ProcessPkPrs(CHindexcount).Add(CDbl(cell))
                                PkPrsCount += 1
                            ElseIf IntegPkDatCount <= CH_peak_integralcount Then
                                CHindexcount = IntegPkDatCount
                                IntegPkDat(CHindexcount).Add(CDbl(cell))
                                IntegPkDatCount += 1

                            ElseIf PkTimeCount <= CH_peak_timecount Then
                                CHindexcount = PkTimeCount
                                PkTime(CHindexcount).Add(CDbl(cell))
                                PkTimeCount += 1
                            ElseIf SectionAveCount <= CH_section_averagecount Then
                                CHindexcount = SectionAveCount
                                SectionAve(CHindexcount).Add(CDbl(cell))
                                SectionAveCount += 1
                            ElseIf SectionInteg1Count <= CH_section_integral1count Then
                                CHindexcount = SectionInteg1Count
                                SectionInteg1(CHindexcount).Add(CDbl(cell))
                                SectionInteg1Count += 1
                            ElseIf SectionInteg2Count <= CH_section_integral2count Then
                                CHindexcount = SectionInteg2Count
                                SectionInteg2(CHindexcount).Add(CDbl(cell))
                                SectionInteg2Count += 1
                            ElseIf PointMoniCount <= CH_pointMonitorcount Then
                                CHindexcount = PointMoniCount
                                PointMoni(CHindexcount).Add(CDbl(cell))
                                PointMoniCount += 1
                            ElseIf EjctDatCount <= CH_eject_Monitorcount Then
                                CHindexcount = EjctDatCount
                                EjctDat(CHindexcount).Add(CDbl(cell))
                                EjctDatCount += 1
                            ElseIf RiseTimeCount <= CH_RisingTimecount Then 'FallingTime追加によって書き換えたよ
                                CHindexcount = RiseTimeCount
                                RiseTime(CHindexcount).Add(CDbl(cell))
                                RiseTimeCount += 1
                            ElseIf FalltimeCount <= CH_FallingTimecount Then
                                CHindexcount = FalltimeCount
                                Falltime(CHindexcount).Add(CDbl(cell))
                                FalltimeCount += 1
                            End If
                        End If
                End Select
            End If
        Next
    End Sub
    Private Sub トレンドToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles トレンドToolStripMenuItem.Click

        ' Stops Timer1 and switches the form into statistics mode before a file is loaded.
        Timer1.Enabled = False
        統計ToolStripMenuItem.Checked = True
        計測ToolStripMenuItem.Checked = False
        ProcessOperationmode = True
        ModuleNumber = 1
        ' ModuleNumber and CH_MaxcountLog go back to their minimum, so the new file's header and
        ' data lines work them out again.
        CH_MaxcountLog = 0
        Dim ofd As New OpenFileDialog
        ofd.FileName = ""
        If FileName = "" Then
            ' With no previous file, the dialog opens in the MMS_DATA folder under the user
            ' profile. Otherwise it opens in the folder of the last file.
            ofd.InitialDirectory = Environment.GetEnvironmentVariable("USERPROFILE") & "\MMS_DATA"
        Else
            ofd.InitialDirectory = Path.GetDirectoryName(FileName)
        End If

        ofd.Filter = My.Resources.String5
        ofd.FilterIndex = 1
        ofd.Title = My.Resources.String6
        ' RestoreDirectory puts the process's current directory back after the dialog closes.
        ofd.RestoreDirectory = True
        ofd.CheckFileExists = True
        ofd.CheckPathExists = True
        If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Console.WriteLine(ofd.FileName)
            ' All lists are replaced only after the user confirms a file, so cancelling keeps the
            ' data already loaded.
            Me.DateTime = New ArrayList
            Me.Interval = New ArrayList
            Me.ShotNo = New ArrayList
            Me.ShotNGJudge = New ArrayList
            ProcessDateTime = New ArrayList
            ProcessInterval = New ArrayList
            ProcessShotNo = New ArrayList
            ' Each series array gets 35 lists, indices 0 to 34. DataLineRead writes from index 1,
            ' so up to 34 channels per category fit.
            For i = 0 To 34
                Me.PkPrs(i) = New ArrayList
                Me.PkTime(i) = New ArrayList
                Me.TsecDat(i) = New ArrayList
                Me.EjctDat(i) = New ArrayList
                Me.IntegDat(i) = New ArrayList
                Me.IntegPkDat(i) = New ArrayList
                Me.SectionAve(i) = New ArrayList
                Me.SectionInteg1(i) = New ArrayList
                Me.SectionInteg2(i) = New ArrayList
                Me.PointMoni(i) = New ArrayList
                Me.EjectMoni(i) = New ArrayList
                Me.RiseTime(i) = New ArrayList
                Me.Falltime(i) = New ArrayList
                ProcessPkPrs(i) = New ArrayList
                ProcessIntegDat(i) = New ArrayList
            Next
            FileName = ofd.FileName
            If FileName <> "" Then
                ' Clears the hour-inference state used for timestamps without a date.
                inferredHour = 0
                previousMinute = 0
                msgboxvisible = True
                ' FileShare.ReadWrite lets the log be opened even while another process still has
                ' it open for writing. The stream is kept in the field fs rather than a local
                ' variable.
                fs = New IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                LineCount = 0
                LineUpdateCount = 0
                ChartCount = 0
                ' The wait cursor stays on while ReadSr and both chart updates run, and is
                ' restored afterwards.
                Me.Cursor = Cursors.WaitCursor
                ReadSr()
                ChartUpdate()
                ChartUpdateLine()
                Me.Text = My.Resources.MMS統計データ + " " + Path.GetFileNameWithoutExtension(FileName)

                Me.Cursor = Cursors.Default
                ProcessFilename = Path.GetFileNameWithoutExtension(FileName)
            End If
        End If
    End Sub
    Private Sub 波形ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 波形ToolStripMenuItem.Click
        ' Each click opens a new, independent WaveForm window without blocking this form.
        Dim f As New WaveForm
        f.Show()
    End Sub
    Private Sub プロセスToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles プロセスToolStripMenuItem.Click
        Dim f As New ProcessForm
        ' The process form opens, and this form closes, only when processmode is 0. Otherwise the
        ' click does nothing visible.
        If processmode = 0 Then
            f.Show()
            Me.Close()
        End If
    End Sub
    Public Sub TableUpdate()
        ' Each category's per-channel lists go to its own chart control, in the same order used to
        ' route values in DataLineRead. Control 12 receives the single Interval list through
        ' TableUpdate1 instead.
        StatisticsChartControl1.TableUpdateDBL(IntegDat)
        StatisticsChartControl2.TableUpdateDBL(PkPrs)
        StatisticsChartControl3.TableUpdateDBL(IntegPkDat)
        StatisticsChartControl4.TableUpdateDBL(PkTime)
        StatisticsChartControl5.TableUpdateDBL(SectionAve)
        StatisticsChartControl6.TableUpdateDBL(SectionInteg1)
        StatisticsChartControl7.TableUpdateDBL(SectionInteg2)
        StatisticsChartControl8.TableUpdateDBL(PointMoni)
        StatisticsChartControl9.TableUpdateDBL(EjctDat)
        StatisticsChartControl10.TableUpdateDBL(RiseTime)
        StatisticsChartControl11.TableUpdateDBL(Falltime)
        StatisticsChartControl12.TableUpdate1(Interval)
    End Sub
End Class
