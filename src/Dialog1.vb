''' <summary>
''' 画面切替 > 設定: which of the twelve charts the Statistics window shows. Each check box carries
''' its chart's title and the saved CheckBox1 to CheckBox12 setting.
''' </summary>
Public Class Dialog1

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim owner As Statistics = CType(Me.Owner, Statistics)
        For i As Integer = 1 To 12
            With CType(Controls("CheckBox" & i), CheckBox)
                .Text = CType(owner.FlowLayoutPanel1.Controls("StatisticsChartControl" & i), StatisticsChartControl).Chart1.Titles(0).Text
                .Checked = My.Settings("CheckBox" & i)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Saves the choice and shows or hides the charts; the caller lays them out again.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim owner As Statistics = CType(Me.Owner, Statistics)
        For i As Integer = 1 To 12
            Dim shown As Boolean = CType(Controls("CheckBox" & i), CheckBox).Checked
            My.Settings("CheckBox" & i) = shown
            owner.FlowLayoutPanel1.Controls("StatisticsChartControl" & i).Visible = shown
        Next
        My.Settings.Save()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
