<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogCopies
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelPrinter = New System.Windows.Forms.Label()
        Me.ComboBoxPrinter = New System.Windows.Forms.ComboBox()
        Me.LabelCopies = New System.Windows.Forms.Label()
        Me.NumericUpDownCopies = New System.Windows.Forms.NumericUpDown()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        CType(Me.NumericUpDownCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelPrinter
        '
        Me.LabelPrinter.AutoSize = True
        Me.LabelPrinter.Location = New System.Drawing.Point(12, 15)
        Me.LabelPrinter.Name = "LabelPrinter"
        Me.LabelPrinter.Text = "Printer"
        Me.LabelPrinter.TabIndex = 0
        '
        'ComboBoxPrinter
        '
        Me.ComboBoxPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPrinter.FormattingEnabled = True
        Me.ComboBoxPrinter.Location = New System.Drawing.Point(80, 12)
        Me.ComboBoxPrinter.Name = "ComboBoxPrinter"
        Me.ComboBoxPrinter.Size = New System.Drawing.Size(260, 20)
        Me.ComboBoxPrinter.TabIndex = 1
        '
        'LabelCopies
        '
        Me.LabelCopies.AutoSize = True
        Me.LabelCopies.Location = New System.Drawing.Point(12, 43)
        Me.LabelCopies.Name = "LabelCopies"
        Me.LabelCopies.Text = "Copies"
        Me.LabelCopies.TabIndex = 2
        '
        'NumericUpDownCopies
        '
        Me.NumericUpDownCopies.Location = New System.Drawing.Point(80, 40)
        Me.NumericUpDownCopies.Name = "NumericUpDownCopies"
        Me.NumericUpDownCopies.Size = New System.Drawing.Size(60, 19)
        Me.NumericUpDownCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownCopies.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDownCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownCopies.TabIndex = 3
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(184, 76)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        Me.ButtonOK.TabIndex = 4
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(265, 76)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.TabIndex = 5
        '
        'DialogCopies
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(352, 111)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.NumericUpDownCopies)
        Me.Controls.Add(Me.LabelCopies)
        Me.Controls.Add(Me.ComboBoxPrinter)
        Me.Controls.Add(Me.LabelPrinter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogCopies"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print"
        CType(Me.NumericUpDownCopies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelPrinter As System.Windows.Forms.Label
    Friend WithEvents ComboBoxPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCopies As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
