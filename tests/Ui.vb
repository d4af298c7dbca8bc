Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs window code as the program does: on one STA thread (Mono's Windows Forms wants a single
''' one), where each test's windows are closed afterwards so that its My.Forms default instances
''' start fresh, and answers the modal dialogs that the handlers open.
''' </summary>
Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread

    Sub Run(ByVal body As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(Sub()
                                      For Each item As Action In Work.GetConsumingEnumerable()
                                          item()
                                      Next
                                  End Sub) With {.IsBackground = True}
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        Dim culture As Globalization.CultureInfo = Thread.CurrentThread.CurrentUICulture
        Work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                             f.Dispose()
                         Next
                         TrendViewer.My.MySettings.Default.Reset()
                         Thread.CurrentThread.CurrentUICulture = culture
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(120000) Then Throw New TimeoutException("The window code did not end.")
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

    ''' <summary>A fresh folder for the files of one test.</summary>
    Function Folder() As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "tv" & Guid.NewGuid().ToString("N").Substring(0, 8))
        IO.Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>Copies a file of tests/data to root/relative (folders made as needed).</summary>
    Function Put(ByVal root As String, ByVal relative As String, ByVal data As String) As String
        Dim target As String = IO.Path.Combine(root, relative)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(target))
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", data), target)
        Return target
    End Function

    ''' <summary>
    ''' Presses the left button on a chart at a point of its plot (0 to 1 across and down the
    ''' plot area that the chart controls' designer sets) and releases it at another.
    ''' </summary>
    Sub Drag(ByVal chart As System.Windows.Forms.DataVisualization.Charting.Chart, ByVal fromX As Double, ByVal toX As Double, Optional ByVal y As Double = 0.5)
        Dim left As Double = chart.Width * (0.05 + 0.92 * 0.11), width As Double = chart.Width * 0.92 * 0.89
        Dim top As Double = chart.Height * (0.08 + 0.9 * 0.08), height As Double = chart.Height * 0.9 * 0.7
        Dim raise = Sub(name As String, x As Double)
                        GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(chart,
                            {New MouseEventArgs(MouseButtons.Left, 1, CInt(left + x * width), CInt(top + y * height), 0)})
                    End Sub
        raise("OnMouseDown", fromX)
        If toX <> fromX Then raise("OnMouseMove", toX)
        raise("OnMouseUp", toX)
    End Sub

End Module
