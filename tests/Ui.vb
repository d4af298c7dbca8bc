Imports System.Threading

''' <summary>
''' Runs window code as the program does: on an STA thread of its own, whose My.Forms default
''' instances start fresh, and answers the modal dialogs that the handlers open.
''' </summary>
Module Ui

    Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Thread(Sub()
                                     Try
                                         body()
                                     Catch ex As Exception
                                         failure = ex
                                     Finally
                                         For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                             f.Dispose()
                                         Next
                                     End Try
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        If Not thread.Join(120000) Then Throw New TimeoutException("The window code did not end.")
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    Sub Pump(Optional ByVal milliseconds As Integer = 300)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        While watch.ElapsedMilliseconds < milliseconds
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Runs action; each modal window it opens is handed to the next answer in turn.</summary>
    Sub Answering(ByVal action As Action, ByVal ParamArray answers As Action(Of Form)())
        Dim queue As New Queue(Of Action(Of Form))(answers)
        Dim answered As New List(Of Form)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim modal As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                   If modal Is Nothing OrElse answered.Contains(modal) OrElse queue.Count = 0 Then Return
                                   answered.Add(modal)
                                   queue.Dequeue()(modal)
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Assert.Equal(0, queue.Count)
    End Sub

    Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    Sub Press(ByVal dialog As Form, ByVal text As String)
        Controls(dialog).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    ''' <summary>Answers a file dialog: types the path into its file name box and opens it.</summary>
    Function OpenFile(ByVal path As String) As Action(Of Form)
        Return Sub(dialog)
                   Controls(dialog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   Press(dialog, "Open")
               End Sub
    End Function

    ''' <summary>Answers a message box with the button, keeping the message it showed.</summary>
    Function Reply(ByVal button As String, Optional ByVal shown As List(Of String) = Nothing) As Action(Of Form)
        Return Sub(box)
                   If shown IsNot Nothing Then
                       shown.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                   End If
                   Press(box, button)
               End Sub
    End Function

    ''' <summary>A copy of a file of tests/data in a fresh folder, with the given name.</summary>
    Function Copy(ByVal data As String, ByVal folder As String, ByVal name As String) As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "tv" & Guid.NewGuid().ToString("N").Substring(0, 8), folder)
        IO.Directory.CreateDirectory(dir)
        Dim target As String = IO.Path.Combine(dir, name)
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", data), target)
        Return target
    End Function

End Module
