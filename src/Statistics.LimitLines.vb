' Draws two constant-value lines on each of twelve chart controls, based on user settings.
' ChartUpdateLine reads twelve memoryupline and twelve memorydownline values from My.Settings. It
' turns each value into a list of repeated copies held in the shared MemoryLine array. It then
' rebuilds Series33 from the up values and Series34 from the down values in every chart, applying
' the configured line width and colors. The lists must be filled before the drawing loop reads
' them, and ChartCount sets both how many copies are stored and how many points each line
' receives.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Statistics
    Inherits System.Windows.Forms.Form

#Region "Limit Lines"

    ''' <summary>
    ''' Rebuilds both lines on all twelve charts. Every point in a series gets the same Y value, so
    ''' each series draws as a flat line. Nothing is returned. The result is a new set of MemoryLine
    ''' lists plus fresh points and styling on Series33 and Series34 of each chart.
    ''' </summary>
    Sub ChartUpdateLine()
        ' Each up value belongs to one chart by number: up value n becomes the Series33 line on
        ' chart n. Values 8 to 12 are stored in non-contiguous MemoryLine slots, as shown in the
        ' fill loop below.
        Dim testup1 As Double = My.Settings.memoryupline1
        Dim testup2 As Double = My.Settings.memoryupline2
        Dim testup3 As Double = My.Settings.memoryupline3
        Dim testup4 As Double = My.Settings.memoryupline4
        Dim testup5 As Double = My.Settings.memoryupline5
        Dim testup6 As Double = My.Settings.memoryupline6
        Dim testup7 As Double = My.Settings.memoryupline7
        Dim testup8 As Double = My.Settings.memoryupline8
        Dim testup9 As Double = My.Settings.memoryupline9
        Dim testup10 As Double = My.Settings.memoryupline10
        Dim testup11 As Double = My.Settings.memoryupline11
        Dim testup12 As Double = My.Settings.memoryupline12
        ' Down values pair with up values by number: down value n becomes the Series34 line on
        ' chart n, while up value n is that chart's Series33 line.
        Dim testdown1 As Double = My.Settings.memorydownline1
        Dim testdown2 As Double = My.Settings.memorydownline2
        Dim testdown3 As Double = My.Settings.memorydownline3
        Dim testdown4 As Double = My.Settings.memorydownline4
        Dim testdown5 As Double = My.Settings.memorydownline5
        Dim testdown6 As Double = My.Settings.memorydownline6
        Dim testdown7 As Double = My.Settings.memorydownline7
        Dim testdown8 As Double = My.Settings.memorydownline8
        Dim testdown9 As Double = My.Settings.memorydownline9
        Dim testdown10 As Double = My.Settings.memorydownline10
        Dim testdown11 As Double = My.Settings.memorydownline11
        Dim testdown12 As Double = My.Settings.memorydownline12

        ' New lists replace all 35 MemoryLine slots and drop whatever earlier calls stored, so
        ' repeated calls do not keep growing them. MemoryLine must have an upper bound of at least
        ' 34, or this assignment throws. Only slots 0 to 23 are filled below; slots 24 to 34 stay
        ' empty.
        Dim j As Integer
        For j = 0 To 34
            MemoryLine(j) = New ArrayList
        Next j
        Dim i As Integer
        ' Each list receives ChartCount + 1 identical copies because VB loop bounds are inclusive.
        ' The drawing loop reads indices 0 to ChartCount - 1, which stay in range. Example:
        ' ChartCount = 3 gives four copies per list. If ChartCount is negative, this body never
        ' runs and the lists stay empty.
        For i = 0 To ChartCount
            MemoryLine(0).Add(testup1)
            MemoryLine(1).Add(testup2)
            MemoryLine(2).Add(testup3)
            MemoryLine(3).Add(testup4)
            MemoryLine(4).Add(testup5)
            MemoryLine(5).Add(testup6)
            MemoryLine(6).Add(testup7)
            ' Slot layout: up values 1 to 7 fill slots 0 to 6, and up values 8 to 12 take the even
            ' slots 14 to 22, interleaved with their matching down values. For example, up value 9
            ' goes to slot 16 and down value 9 to slot 17.
            MemoryLine(14).Add(testup8)
            MemoryLine(16).Add(testup9)
            MemoryLine(18).Add(testup10)
            MemoryLine(20).Add(testup11)
            MemoryLine(22).Add(testup12)

            ' Down values 1 to 7 fill slots 7 to 13, directly after the first seven up values.
            ' Down values 8 to 12 take the odd slots 15 to 23.
            MemoryLine(7).Add(testdown1)
            MemoryLine(8).Add(testdown2)
            MemoryLine(9).Add(testdown3)
            MemoryLine(10).Add(testdown4)
            MemoryLine(11).Add(testdown5)
            MemoryLine(12).Add(testdown6)
            MemoryLine(13).Add(testdown7)
            MemoryLine(15).Add(testdown8)
            MemoryLine(17).Add(testdown9)
            MemoryLine(19).Add(testdown10)
            MemoryLine(21).Add(testdown11)
            MemoryLine(23).Add(testdown12)
        Next i
        ' One pass per point: i selects the copy read from each list and, at i = 0, triggers
        ' clearing of the old points. If ChartCount is 0 or less this loop never runs, so both
        ' series keep whatever points, width and color they already had.
        For i = 0 To ChartCount - 1
            ' Width and color are re-applied on every pass with the same settings, which gives the
            ' same result as assigning them once. Every chart control must contain series named
            ' Series33 and Series34, because the name is built by joining "Series" with the
            ' number.
            StatisticsChartControl1.Chart1.Series("Series" & 33).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl2.Chart1.Series("Series" & 33).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl3.Chart1.Series("Series" & 33).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl4.Chart1.Series("Series" & 33).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl5.Chart1.Series("Series" & 33).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl6.Chart1.Series("Series" & 33).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl7.Chart1.Series("Series" & 33).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl8.Chart1.Series("Series" & 33).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl9.Chart1.Series("Series" & 33).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl10.Chart1.Series("Series" & 33).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl11.Chart1.Series("Series" & 33).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl12.Chart1.Series("Series" & 33).BorderWidth = My.Settings.memorylinewidth

            ' Series34 gets the same memorylinewidth as Series33, so both lines on a chart are
            ' drawn with equal border width.
            StatisticsChartControl1.Chart1.Series("Series" & 34).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl2.Chart1.Series("Series" & 34).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl3.Chart1.Series("Series" & 34).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl4.Chart1.Series("Series" & 34).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl5.Chart1.Series("Series" & 34).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl6.Chart1.Series("Series" & 34).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl7.Chart1.Series("Series" & 34).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl8.Chart1.Series("Series" & 34).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl9.Chart1.Series("Series" & 34).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl10.Chart1.Series("Series" & 34).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl11.Chart1.Series("Series" & 34).BorderWidth = My.Settings.memorylinewidth
            StatisticsChartControl12.Chart1.Series("Series" & 34).BorderWidth = My.Settings.memorylinewidth

            ' memorylinecolor1 picks the Series33 color: 1 is red, 2 blue, 3 black. Any other
            ' value matches none of the checks and leaves the series with its current color.
            If My.Settings.memorylinecolor1 = 1 Then
                StatisticsChartControl1.Chart1.Series("Series" & 33).Color = Color.Red
                StatisticsChartControl2.Chart1.Series("Series" & 33).Color = Color.Red
                StatisticsChartControl3.Chart1.Series("Series" & 33).Color = Color.Red
                StatisticsChartControl4.Chart1.Series("Series" & 33).Color = Color.Red
                StatisticsChartControl5.Chart1.Series("Series" & 33).Color = Color.Red
                StatisticsChartControl6.Chart1.Series("Series" & 33).Color = Color.Red
                StatisticsChartControl7.Chart1.Series("Series" & 33).Color = Color.Red
                StatisticsChartControl8.Chart1.Series("Series" & 33).Color = Color.Red
                StatisticsChartControl9.Chart1.Series("Series" & 33).Color = Color.Red
                StatisticsChartControl10.Chart1.Series("Series" & 33).Color = Color.Red
                StatisticsChartControl11.Chart1.Series("Series" & 33).Color = Color.Red
                StatisticsChartControl12.Chart1.Series("Series" & 33).Color = Color.Red
            End If
            ' These are separate If blocks, but they test one setting against distinct values, so
            ' at most one of them assigns a color.
            If My.Settings.memorylinecolor1 = 2 Then
                StatisticsChartControl1.Chart1.Series("Series" & 33).Color = Color.Blue
                StatisticsChartControl2.Chart1.Series("Series" & 33).Color = Color.Blue
                StatisticsChartControl3.Chart1.Series("Series" & 33).Color = Color.Blue
                StatisticsChartControl4.Chart1.Series("Series" & 33).Color = Color.Blue
                StatisticsChartControl5.Chart1.Series("Series" & 33).Color = Color.Blue
                StatisticsChartControl6.Chart1.Series("Series" & 33).Color = Color.Blue
                StatisticsChartControl7.Chart1.Series("Series" & 33).Color = Color.Blue
                StatisticsChartControl8.Chart1.Series("Series" & 33).Color = Color.Blue
                StatisticsChartControl9.Chart1.Series("Series" & 33).Color = Color.Blue
                StatisticsChartControl10.Chart1.Series("Series" & 33).Color = Color.Blue
                StatisticsChartControl11.Chart1.Series("Series" & 33).Color = Color.Blue
                StatisticsChartControl12.Chart1.Series("Series" & 33).Color = Color.Blue
            End If
            If My.Settings.memorylinecolor1 = 3 Then
                StatisticsChartControl1.Chart1.Series("Series" & 33).Color = Color.Black
                StatisticsChartControl2.Chart1.Series("Series" & 33).Color = Color.Black
                StatisticsChartControl3.Chart1.Series("Series" & 33).Color = Color.Black
                StatisticsChartControl4.Chart1.Series("Series" & 33).Color = Color.Black
                StatisticsChartControl5.Chart1.Series("Series" & 33).Color = Color.Black
                StatisticsChartControl6.Chart1.Series("Series" & 33).Color = Color.Black
                StatisticsChartControl7.Chart1.Series("Series" & 33).Color = Color.Black
                StatisticsChartControl8.Chart1.Series("Series" & 33).Color = Color.Black
                StatisticsChartControl9.Chart1.Series("Series" & 33).Color = Color.Black
                StatisticsChartControl10.Chart1.Series("Series" & 33).Color = Color.Black
                StatisticsChartControl11.Chart1.Series("Series" & 33).Color = Color.Black
                StatisticsChartControl12.Chart1.Series("Series" & 33).Color = Color.Black
            End If

            ' memorylinecolor2 uses the same 1/2/3 mapping for Series34, so the two lines are
            ' colored independently. For example, settings 1 and 3 give a red Series33 and a black
            ' Series34 on every chart.
            If My.Settings.memorylinecolor2 = 1 Then
                StatisticsChartControl1.Chart1.Series("Series" & 34).Color = Color.Red
                StatisticsChartControl2.Chart1.Series("Series" & 34).Color = Color.Red
                StatisticsChartControl3.Chart1.Series("Series" & 34).Color = Color.Red
                StatisticsChartControl4.Chart1.Series("Series" & 34).Color = Color.Red
                StatisticsChartControl5.Chart1.Series("Series" & 34).Color = Color.Red
                StatisticsChartControl6.Chart1.Series("Series" & 34).Color = Color.Red
                StatisticsChartControl7.Chart1.Series("Series" & 34).Color = Color.Red
                StatisticsChartControl8.Chart1.Series("Series" & 34).Color = Color.Red
                StatisticsChartControl9.Chart1.Series("Series" & 34).Color = Color.Red
                StatisticsChartControl10.Chart1.Series("Series" & 34).Color = Color.Red
                StatisticsChartControl11.Chart1.Series("Series" & 34).Color = Color.Red
                StatisticsChartControl12.Chart1.Series("Series" & 34).Color = Color.Red
            End If
            If My.Settings.memorylinecolor2 = 2 Then
                StatisticsChartControl1.Chart1.Series("Series" & 34).Color = Color.Blue
                StatisticsChartControl2.Chart1.Series("Series" & 34).Color = Color.Blue
                StatisticsChartControl3.Chart1.Series("Series" & 34).Color = Color.Blue
                StatisticsChartControl4.Chart1.Series("Series" & 34).Color = Color.Blue
                StatisticsChartControl5.Chart1.Series("Series" & 34).Color = Color.Blue
                StatisticsChartControl6.Chart1.Series("Series" & 34).Color = Color.Blue
                StatisticsChartControl7.Chart1.Series("Series" & 34).Color = Color.Blue
                StatisticsChartControl8.Chart1.Series("Series" & 34).Color = Color.Blue
                StatisticsChartControl9.Chart1.Series("Series" & 34).Color = Color.Blue
                StatisticsChartControl10.Chart1.Series("Series" & 34).Color = Color.Blue
                StatisticsChartControl11.Chart1.Series("Series" & 34).Color = Color.Blue
                StatisticsChartControl12.Chart1.Series("Series" & 34).Color = Color.Blue
            End If
            If My.Settings.memorylinecolor2 = 3 Then
                StatisticsChartControl1.Chart1.Series("Series" & 34).Color = Color.Black
                StatisticsChartControl2.Chart1.Series("Series" & 34).Color = Color.Black
                StatisticsChartControl3.Chart1.Series("Series" & 34).Color = Color.Black
                StatisticsChartControl4.Chart1.Series("Series" & 34).Color = Color.Black
                StatisticsChartControl5.Chart1.Series("Series" & 34).Color = Color.Black
                StatisticsChartControl6.Chart1.Series("Series" & 34).Color = Color.Black
                StatisticsChartControl7.Chart1.Series("Series" & 34).Color = Color.Black
                StatisticsChartControl8.Chart1.Series("Series" & 34).Color = Color.Black
                StatisticsChartControl9.Chart1.Series("Series" & 34).Color = Color.Black
                StatisticsChartControl10.Chart1.Series("Series" & 34).Color = Color.Black
                StatisticsChartControl11.Chart1.Series("Series" & 34).Color = Color.Black
                StatisticsChartControl12.Chart1.Series("Series" & 34).Color = Color.Black
            End If

            ' On the first pass, every chart's Series33 is emptied before any point is added. The
            ' line is therefore rebuilt from scratch instead of being appended to points left by
            ' an earlier call.
            If i = 0 Then StatisticsChartControl1.Chart1.Series("Series" & 33).Points.Clear()
            If i = 0 Then StatisticsChartControl2.Chart1.Series("Series" & 33).Points.Clear()
            If i = 0 Then StatisticsChartControl3.Chart1.Series("Series" & 33).Points.Clear()
            If i = 0 Then StatisticsChartControl4.Chart1.Series("Series" & 33).Points.Clear()
            If i = 0 Then StatisticsChartControl5.Chart1.Series("Series" & 33).Points.Clear()
            If i = 0 Then StatisticsChartControl6.Chart1.Series("Series" & 33).Points.Clear()
            If i = 0 Then StatisticsChartControl7.Chart1.Series("Series" & 33).Points.Clear()
            If i = 0 Then StatisticsChartControl8.Chart1.Series("Series" & 33).Points.Clear()
            If i = 0 Then StatisticsChartControl9.Chart1.Series("Series" & 33).Points.Clear()
            If i = 0 Then StatisticsChartControl10.Chart1.Series("Series" & 33).Points.Clear()
            If i = 0 Then StatisticsChartControl11.Chart1.Series("Series" & 33).Points.Clear()
            If i = 0 Then StatisticsChartControl12.Chart1.Series("Series" & 33).Points.Clear()

            ' Series34 follows the same first-pass rule; without these clears, repeated calls
            ' would stack new points after the old down line.
            If i = 0 Then StatisticsChartControl1.Chart1.Series("Series" & 34).Points.Clear()
            If i = 0 Then StatisticsChartControl2.Chart1.Series("Series" & 34).Points.Clear()
            If i = 0 Then StatisticsChartControl3.Chart1.Series("Series" & 34).Points.Clear()
            If i = 0 Then StatisticsChartControl4.Chart1.Series("Series" & 34).Points.Clear()
            If i = 0 Then StatisticsChartControl5.Chart1.Series("Series" & 34).Points.Clear()
            If i = 0 Then StatisticsChartControl6.Chart1.Series("Series" & 34).Points.Clear()
            If i = 0 Then StatisticsChartControl7.Chart1.Series("Series" & 34).Points.Clear()
            If i = 0 Then StatisticsChartControl8.Chart1.Series("Series" & 34).Points.Clear()
            If i = 0 Then StatisticsChartControl9.Chart1.Series("Series" & 34).Points.Clear()
            If i = 0 Then StatisticsChartControl10.Chart1.Series("Series" & 34).Points.Clear()
            If i = 0 Then StatisticsChartControl11.Chart1.Series("Series" & 34).Points.Clear()
            If i = 0 Then StatisticsChartControl12.Chart1.Series("Series" & 34).Points.Clear()

            ' A zero value clears the series again on every pass, just before one point is added.
            ' A chart whose up value is 0 therefore ends with a single point of 0 instead of
            ' ChartCount points. Example: with ChartCount = 3 and up value 4 equal to 0, Series33
            ' on chart 4 is cleared and refilled three times and finishes with one point.
            If MemoryLine(0).Item(i) = 0 Then StatisticsChartControl1.Chart1.Series("Series" & 33).Points.Clear()
            If MemoryLine(1).Item(i) = 0 Then StatisticsChartControl2.Chart1.Series("Series" & 33).Points.Clear()
            If MemoryLine(2).Item(i) = 0 Then StatisticsChartControl3.Chart1.Series("Series" & 33).Points.Clear()
            If MemoryLine(3).Item(i) = 0 Then StatisticsChartControl4.Chart1.Series("Series" & 33).Points.Clear()
            If MemoryLine(4).Item(i) = 0 Then StatisticsChartControl5.Chart1.Series("Series" & 33).Points.Clear()
            If MemoryLine(5).Item(i) = 0 Then StatisticsChartControl6.Chart1.Series("Series" & 33).Points.Clear()
            If MemoryLine(6).Item(i) = 0 Then StatisticsChartControl7.Chart1.Series("Series" & 33).Points.Clear()
            If MemoryLine(14).Item(i) = 0 Then StatisticsChartControl8.Chart1.Series("Series" & 33).Points.Clear()
            If MemoryLine(16).Item(i) = 0 Then StatisticsChartControl9.Chart1.Series("Series" & 33).Points.Clear()
            If MemoryLine(18).Item(i) = 0 Then StatisticsChartControl10.Chart1.Series("Series" & 33).Points.Clear()
            If MemoryLine(20).Item(i) = 0 Then StatisticsChartControl11.Chart1.Series("Series" & 33).Points.Clear()
            If MemoryLine(22).Item(i) = 0 Then StatisticsChartControl12.Chart1.Series("Series" & 33).Points.Clear()

            ' The Series34 zero check reads the down slots with the same chart mapping as the fill
            ' loop. For example, chart 10 tests slot 19, and a zero there leaves that chart's
            ' Series34 with one point.
            If MemoryLine(7).Item(i) = 0 Then StatisticsChartControl1.Chart1.Series("Series" & 34).Points.Clear()
            If MemoryLine(8).Item(i) = 0 Then StatisticsChartControl2.Chart1.Series("Series" & 34).Points.Clear()
            If MemoryLine(9).Item(i) = 0 Then StatisticsChartControl3.Chart1.Series("Series" & 34).Points.Clear()
            If MemoryLine(10).Item(i) = 0 Then StatisticsChartControl4.Chart1.Series("Series" & 34).Points.Clear()
            If MemoryLine(11).Item(i) = 0 Then StatisticsChartControl5.Chart1.Series("Series" & 34).Points.Clear()
            If MemoryLine(12).Item(i) = 0 Then StatisticsChartControl6.Chart1.Series("Series" & 34).Points.Clear()
            If MemoryLine(13).Item(i) = 0 Then StatisticsChartControl7.Chart1.Series("Series" & 34).Points.Clear()
            If MemoryLine(15).Item(i) = 0 Then StatisticsChartControl8.Chart1.Series("Series" & 34).Points.Clear()
            If MemoryLine(17).Item(i) = 0 Then StatisticsChartControl9.Chart1.Series("Series" & 34).Points.Clear()
            If MemoryLine(19).Item(i) = 0 Then StatisticsChartControl10.Chart1.Series("Series" & 34).Points.Clear()
            If MemoryLine(21).Item(i) = 0 Then StatisticsChartControl11.Chart1.Series("Series" & 34).Points.Clear()
            If MemoryLine(23).Item(i) = 0 Then StatisticsChartControl12.Chart1.Series("Series" & 34).Points.Clear()

            ' Appends point i to each Series33, using the copy from that chart's up slot. Because
            ' all copies are equal, the series holds a run of identical Y values. Example:
            ' ChartCount = 3 and up value 1 = 75 leave chart 1 with three points, each 75.
            StatisticsChartControl1.Chart1.Series("Series" & 33).Points.Add(MemoryLine(0).Item(i))
            StatisticsChartControl2.Chart1.Series("Series" & 33).Points.Add(MemoryLine(1).Item(i))
            StatisticsChartControl3.Chart1.Series("Series" & 33).Points.Add(MemoryLine(2).Item(i))
            StatisticsChartControl4.Chart1.Series("Series" & 33).Points.Add(MemoryLine(3).Item(i))
            StatisticsChartControl5.Chart1.Series("Series" & 33).Points.Add(MemoryLine(4).Item(i))
            StatisticsChartControl6.Chart1.Series("Series" & 33).Points.Add(MemoryLine(5).Item(i))
            StatisticsChartControl7.Chart1.Series("Series" & 33).Points.Add(MemoryLine(6).Item(i))
            StatisticsChartControl8.Chart1.Series("Series" & 33).Points.Add(MemoryLine(14).Item(i))
            StatisticsChartControl9.Chart1.Series("Series" & 33).Points.Add(MemoryLine(16).Item(i))
            StatisticsChartControl10.Chart1.Series("Series" & 33).Points.Add(MemoryLine(18).Item(i))
            StatisticsChartControl11.Chart1.Series("Series" & 33).Points.Add(MemoryLine(20).Item(i))
            StatisticsChartControl12.Chart1.Series("Series" & 33).Points.Add(MemoryLine(22).Item(i))

            ' Each Series34 gets the matching down copy. After the last pass every nonzero line
            ' holds exactly ChartCount points, because the first pass removed the earlier ones.
            StatisticsChartControl1.Chart1.Series("Series" & 34).Points.Add(MemoryLine(7).Item(i))
            StatisticsChartControl2.Chart1.Series("Series" & 34).Points.Add(MemoryLine(8).Item(i))
            StatisticsChartControl3.Chart1.Series("Series" & 34).Points.Add(MemoryLine(9).Item(i))
            StatisticsChartControl4.Chart1.Series("Series" & 34).Points.Add(MemoryLine(10).Item(i))
            StatisticsChartControl5.Chart1.Series("Series" & 34).Points.Add(MemoryLine(11).Item(i))
            StatisticsChartControl6.Chart1.Series("Series" & 34).Points.Add(MemoryLine(12).Item(i))
            StatisticsChartControl7.Chart1.Series("Series" & 34).Points.Add(MemoryLine(13).Item(i))
            StatisticsChartControl8.Chart1.Series("Series" & 34).Points.Add(MemoryLine(15).Item(i))
            StatisticsChartControl9.Chart1.Series("Series" & 34).Points.Add(MemoryLine(17).Item(i))
            StatisticsChartControl10.Chart1.Series("Series" & 34).Points.Add(MemoryLine(19).Item(i))
            StatisticsChartControl11.Chart1.Series("Series" & 34).Points.Add(MemoryLine(21).Item(i))
            StatisticsChartControl12.Chart1.Series("Series" & 34).Points.Add(MemoryLine(23).Item(i))
        Next i

    End Sub
#End Region

End Class
