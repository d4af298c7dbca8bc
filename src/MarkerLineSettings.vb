''' <summary>
''' Chart right-click > 閾値線設定: the upper and lower limit of each of the twelve charts
''' (memoryuplineN, memorydownlineN), the line width and the two line colours (1 red, 2 blue,
''' 3 black). OK saves them and redraws the limit lines of the window that opened it.
''' </summary>
Public Class MarkerLineSettings

    Private Sub MarkerLineSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim titles() As String = {My.Resources.積分値, My.Resources.ピーク値, My.Resources.ピーク到達積分値, My.Resources.ピーク到達時間,
            My.Resources.区間平均値, My.Resources.区間積分値1, My.Resources.区間積分値2, My.Resources.t秒後圧力値,
            My.Resources.突き出し圧力値, My.Resources.上昇時間, My.Resources.下降時間, My.Resources.トリガ間隔}
        For i As Integer = 1 To 12
            DataGridViewLines.Rows.Add(titles(i - 1), My.Settings("memoryupline" & i), My.Settings("memorydownline" & i))
        Next
        NumericUpDownWidth.Value = My.Settings.memorylinewidth
        ComboBoxColor1.SelectedIndex = My.Settings.memorylinecolor1 - 1
        ComboBoxColor2.SelectedIndex = My.Settings.memorylinecolor2 - 1
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        For i As Integer = 1 To 12
            My.Settings("memoryupline" & i) = CDbl(DataGridViewLines.Rows(i - 1).Cells(1).Value)
            My.Settings("memorydownline" & i) = CDbl(DataGridViewLines.Rows(i - 1).Cells(2).Value)
        Next
        My.Settings.memorylinewidth = CInt(NumericUpDownWidth.Value)
        My.Settings.memorylinecolor1 = ComboBoxColor1.SelectedIndex + 1
        My.Settings.memorylinecolor2 = ComboBoxColor2.SelectedIndex + 1
        My.Settings.Save()
        If TypeOf Me.Owner Is Statistics Then
            CType(Me.Owner, Statistics).ChartUpdateLine()
        ElseIf TypeOf Me.Owner Is ProcessForm Then
            CType(Me.Owner, ProcessForm).Settingchange()
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
