' Turns the Left, Right, Down and Up arrow keys on this form into calls to the four button click
' handlers, and suppresses those keys so the focused control does not also act on them.
Partial Public Class Statistics
    Inherits System.Windows.Forms.Form

    Private Sub Statistics_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Console.Write(e.KeyValue)
        Select Case e.KeyValue
            Case Keys.Left
                ' LastSelection is passed as the sender, and the KeyEventArgs fits the handler's
                ' EventArgs parameter because it derives from it.
                Button1_Click(LastSelection, e)
                e.SuppressKeyPress = True
            Case Keys.Right
                Button2_Click(LastSelection, e)
                e.SuppressKeyPress = True
            Case Keys.Down
                Button3_Click(LastSelection, e)
                e.SuppressKeyPress = True
            Case Keys.Up
                Button4_Click(LastSelection, e)
                e.SuppressKeyPress = True
        End Select
    End Sub

End Class
