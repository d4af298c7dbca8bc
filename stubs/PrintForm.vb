' STAND-IN for PowerPacks' PrintForm (Microsoft.VisualBasic.PowerPacks.Printing), which is not to
' be had here. Only a print preview is offered, since this machine has no printer: the picture of
' the form is taken from the screen and shown in a preview window.
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits Component

        Public Enum PrintOption
            FullWindow
            ClientAreaOnly
            Scrollable
        End Enum

        Public Property DocumentName As String = "document"
        Public Property Form As Form
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property PrinterSettings As PrinterSettings
        Public Property PrintFileName As String

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' Takes the client area (ClientAreaOnly) or the whole window (other options), as far as it
        ''' is on the screen, from the screen and, with PrintToPreview, shows it in a preview window.
        ''' </summary>
        Public Sub Print(printForm As Form, printFormOption As PrintOption)
            Dim area As Rectangle = If(printFormOption = PrintOption.ClientAreaOnly,
                                       printForm.RectangleToScreen(printForm.ClientRectangle), printForm.Bounds)
            area.Intersect(Screen.FromControl(printForm).Bounds)
            Dim picture As New Bitmap(Math.Max(area.Width, 1), Math.Max(area.Height, 1))
            Application.DoEvents()
            printForm.Refresh()
            Using g As Graphics = Graphics.FromImage(picture)
                g.CopyFromScreen(area.Location, Point.Empty, area.Size)
            End Using
            If PrintAction <> PrintAction.PrintToPreview Then Throw New InvalidPrinterException(New PrinterSettings())
            Dim preview As New Form With {.Text = DocumentName, .Size = New Size(800, 600)}
            preview.Controls.Add(New PictureBox With {.Image = picture, .Dock = DockStyle.Fill,
                                                            .SizeMode = PictureBoxSizeMode.Zoom, .BackColor = Color.Gray})
            preview.Show(printForm)
        End Sub
    End Class

End Namespace
