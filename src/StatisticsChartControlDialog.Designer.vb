<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StatisticsChartControlDialog
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StatisticsChartControlDialog))
        Me.LabelXMin = New System.Windows.Forms.Label()
        Me.LabelXMax = New System.Windows.Forms.Label()
        Me.LabelYMin = New System.Windows.Forms.Label()
        Me.LabelYMax = New System.Windows.Forms.Label()
        Me.TextBoxXMin = New System.Windows.Forms.TextBox()
        Me.TextBoxXMax = New System.Windows.Forms.TextBox()
        Me.TextBoxYMin = New System.Windows.Forms.TextBox()
        Me.TextBoxYMax = New System.Windows.Forms.TextBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelXMin, LabelXMax, LabelYMin, LabelYMax and their text boxes, one row each
        '
        Dim labels() As System.Windows.Forms.Label = {Me.LabelXMin, Me.LabelXMax, Me.LabelYMin, Me.LabelYMax}
        Dim boxes() As System.Windows.Forms.TextBox = {Me.TextBoxXMin, Me.TextBoxXMax, Me.TextBoxYMin, Me.TextBoxYMax}
        Dim names() As String = {"XMin", "XMax", "YMin", "YMax"}
        For i As Integer = 0 To 3
            labels(i).Location = New System.Drawing.Point(12, 15 + i * 30)
            labels(i).Size = New System.Drawing.Size(110, 20)
            labels(i).Name = "Label" & names(i)
            resources.ApplyResources(labels(i), labels(i).Name)
            boxes(i).Location = New System.Drawing.Point(128, 12 + i * 30)
            boxes(i).Size = New System.Drawing.Size(120, 22)
            boxes(i).Name = "TextBox" & names(i)
            boxes(i).TabIndex = i
            Me.Controls.Add(labels(i))
            Me.Controls.Add(boxes(i))
        Next
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(82, 134)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(80, 26)
        Me.OK_Button.TabIndex = 4
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(168, 134)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(80, 26)
        Me.Cancel_Button.TabIndex = 5
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        '
        'StatisticsChartControlDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(262, 172)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StatisticsChartControlDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelXMin As System.Windows.Forms.Label
    Friend WithEvents LabelXMax As System.Windows.Forms.Label
    Friend WithEvents LabelYMin As System.Windows.Forms.Label
    Friend WithEvents LabelYMax As System.Windows.Forms.Label
    Friend WithEvents TextBoxXMin As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxXMax As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxYMin As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxYMax As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
