''' <summary>
''' Chart right-click > 座標軸設定: the X and Y axis ranges of the chart whose menu opened it. A blank
''' box means automatic (NaN).
''' </summary>
Public Class StatisticsChartControlDialog
    Private ChartControl As StatisticsChartControl

    ''' <summary>
    ''' The caller passes its chart control; the form's Owner would be only the top-level window.
    ''' </summary>
    Public Shadows Function ShowDialog(ByVal owner As IWin32Window) As DialogResult
        ChartControl = TryCast(owner, StatisticsChartControl)
        Return MyBase.ShowDialog(owner)
    End Function

    Private Sub StatisticsChartControlDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With ChartControl.Chart1.ChartAreas(0)
            TextBoxXMin.Text = AxisText(.AxisX.Minimum)
            TextBoxXMax.Text = AxisText(.AxisX.Maximum)
            TextBoxYMin.Text = AxisText(.AxisY.Minimum)
            TextBoxYMax.Text = AxisText(.AxisY.Maximum)
        End With
    End Sub

    Private Function AxisText(ByVal value As Double) As String
        If Double.IsNaN(value) Then Return ""
        Return value.ToString()
    End Function

    Private Function AxisValue(ByVal text As String) As Double
        If Trim(text) = "" Then Return Double.NaN
        Return CDbl(text)
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        With ChartControl.Chart1.ChartAreas(0)
            .AxisX.Minimum = AxisValue(TextBoxXMin.Text)
            .AxisX.Maximum = AxisValue(TextBoxXMax.Text)
            .AxisY.Minimum = AxisValue(TextBoxYMin.Text)
            .AxisY.Maximum = AxisValue(TextBoxYMax.Text)
        End With
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
