<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MarkerLineSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MarkerLineSettings))
        Me.DataGridViewLines = New System.Windows.Forms.DataGridView()
        Me.ChartName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UpperLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LowerLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelWidth = New System.Windows.Forms.Label()
        Me.NumericUpDownWidth = New System.Windows.Forms.NumericUpDown()
        Me.LabelColor1 = New System.Windows.Forms.Label()
        Me.ComboBoxColor1 = New System.Windows.Forms.ComboBox()
        Me.LabelColor2 = New System.Windows.Forms.Label()
        Me.ComboBoxColor2 = New System.Windows.Forms.ComboBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.DataGridViewLines, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewLines
        '
        Me.DataGridViewLines.AllowUserToAddRows = False
        Me.DataGridViewLines.AllowUserToDeleteRows = False
        Me.DataGridViewLines.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ChartName, Me.UpperLine, Me.LowerLine})
        Me.DataGridViewLines.Location = New System.Drawing.Point(12, 12)
        Me.DataGridViewLines.Name = "DataGridViewLines"
        Me.DataGridViewLines.RowHeadersVisible = False
        Me.DataGridViewLines.Size = New System.Drawing.Size(400, 318)
        Me.DataGridViewLines.TabIndex = 0
        '
        'ChartName
        '
        Me.ChartName.Name = "ChartName"
        Me.ChartName.ReadOnly = True
        Me.ChartName.Width = 180
        resources.ApplyResources(Me.ChartName, "ChartName")
        '
        'UpperLine
        '
        Me.UpperLine.Name = "UpperLine"
        Me.UpperLine.Width = 100
        resources.ApplyResources(Me.UpperLine, "UpperLine")
        '
        'LowerLine
        '
        Me.LowerLine.Name = "LowerLine"
        Me.LowerLine.Width = 100
        resources.ApplyResources(Me.LowerLine, "LowerLine")
        '
        'LabelWidth
        '
        Me.LabelWidth.Location = New System.Drawing.Point(12, 342)
        Me.LabelWidth.Name = "LabelWidth"
        Me.LabelWidth.Size = New System.Drawing.Size(110, 20)
        resources.ApplyResources(Me.LabelWidth, "LabelWidth")
        '
        'NumericUpDownWidth
        '
        Me.NumericUpDownWidth.Location = New System.Drawing.Point(128, 340)
        Me.NumericUpDownWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownWidth.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownWidth.Name = "NumericUpDownWidth"
        Me.NumericUpDownWidth.Size = New System.Drawing.Size(60, 22)
        Me.NumericUpDownWidth.TabIndex = 1
        Me.NumericUpDownWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelColor1
        '
        Me.LabelColor1.Location = New System.Drawing.Point(12, 372)
        Me.LabelColor1.Name = "LabelColor1"
        Me.LabelColor1.Size = New System.Drawing.Size(110, 20)
        resources.ApplyResources(Me.LabelColor1, "LabelColor1")
        '
        'ComboBoxColor1: items 1 red, 2 blue, 3 black, as the limit-line code reads them
        '
        Me.ComboBoxColor1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxColor1.Items.AddRange(New Object() {resources.GetString("ComboBoxColor.Items"), resources.GetString("ComboBoxColor.Items1"), resources.GetString("ComboBoxColor.Items2")})
        Me.ComboBoxColor1.Location = New System.Drawing.Point(128, 370)
        Me.ComboBoxColor1.Name = "ComboBoxColor1"
        Me.ComboBoxColor1.Size = New System.Drawing.Size(100, 22)
        Me.ComboBoxColor1.TabIndex = 2
        '
        'LabelColor2
        '
        Me.LabelColor2.Location = New System.Drawing.Point(12, 402)
        Me.LabelColor2.Name = "LabelColor2"
        Me.LabelColor2.Size = New System.Drawing.Size(110, 20)
        resources.ApplyResources(Me.LabelColor2, "LabelColor2")
        '
        'ComboBoxColor2
        '
        Me.ComboBoxColor2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxColor2.Items.AddRange(New Object() {resources.GetString("ComboBoxColor.Items"), resources.GetString("ComboBoxColor.Items1"), resources.GetString("ComboBoxColor.Items2")})
        Me.ComboBoxColor2.Location = New System.Drawing.Point(128, 400)
        Me.ComboBoxColor2.Name = "ComboBoxColor2"
        Me.ComboBoxColor2.Size = New System.Drawing.Size(100, 22)
        Me.ComboBoxColor2.TabIndex = 3
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(246, 436)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(80, 26)
        Me.OK_Button.TabIndex = 4
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(332, 436)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(80, 26)
        Me.Cancel_Button.TabIndex = 5
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        '
        'MarkerLineSettings
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(424, 474)
        Me.Controls.Add(Me.DataGridViewLines)
        Me.Controls.Add(Me.LabelWidth)
        Me.Controls.Add(Me.NumericUpDownWidth)
        Me.Controls.Add(Me.LabelColor1)
        Me.Controls.Add(Me.ComboBoxColor1)
        Me.Controls.Add(Me.LabelColor2)
        Me.Controls.Add(Me.ComboBoxColor2)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MarkerLineSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        resources.ApplyResources(Me, "$this")
        CType(Me.DataGridViewLines, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridViewLines As System.Windows.Forms.DataGridView
    Friend WithEvents ChartName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UpperLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LowerLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LabelWidth As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelColor1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxColor1 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelColor2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxColor2 As System.Windows.Forms.ComboBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
