<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSchedule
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
        Me.components = New System.ComponentModel.Container()
        Me.LabelInterchange = New System.Windows.Forms.Label()
        Me.NumericUpDownInterchange = New System.Windows.Forms.NumericUpDown()
        Me.ButtonGenerate = New System.Windows.Forms.Button()
        Me.LabelBreak = New System.Windows.Forms.Label()
        Me.TextBoxBreakName = New System.Windows.Forms.TextBox()
        Me.NumericUpDownBreakMin = New System.Windows.Forms.NumericUpDown()
        Me.LabelBreakMin = New System.Windows.Forms.Label()
        Me.ButtonAddBreak = New System.Windows.Forms.Button()
        Me.DataGridViewSchedule = New System.Windows.Forms.DataGridView()
        Me.ButtonUp = New System.Windows.Forms.Button()
        Me.ButtonDown = New System.Windows.Forms.Button()
        Me.ButtonDuplicate = New System.Windows.Forms.Button()
        Me.ButtonDeleteRow = New System.Windows.Forms.Button()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.ButtonPrintSimple = New System.Windows.Forms.Button()
        Me.ButtonTimeKeeper = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.PrintDocumentSchedule = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocumentScheduleSimple = New System.Drawing.Printing.PrintDocument()
        CType(Me.NumericUpDownInterchange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownBreakMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelInterchange
        '
        Me.LabelInterchange.AutoSize = True
        Me.LabelInterchange.Location = New System.Drawing.Point(12, 16)
        Me.LabelInterchange.Name = "LabelInterchange"
        Me.LabelInterchange.Size = New System.Drawing.Size(64, 12)
        Me.LabelInterchange.TabIndex = 0
        Me.LabelInterchange.Text = "入れ替え(分)"
        '
        'NumericUpDownInterchange
        '
        Me.NumericUpDownInterchange.Location = New System.Drawing.Point(88, 12)
        Me.NumericUpDownInterchange.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumericUpDownInterchange.Name = "NumericUpDownInterchange"
        Me.NumericUpDownInterchange.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDownInterchange.TabIndex = 1
        Me.NumericUpDownInterchange.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'ButtonGenerate
        '
        Me.ButtonGenerate.Location = New System.Drawing.Point(160, 10)
        Me.ButtonGenerate.Name = "ButtonGenerate"
        Me.ButtonGenerate.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGenerate.TabIndex = 2
        Me.ButtonGenerate.Text = "自動生成"
        Me.ButtonGenerate.UseVisualStyleBackColor = True
        '
        'LabelBreak
        '
        Me.LabelBreak.AutoSize = True
        Me.LabelBreak.Location = New System.Drawing.Point(12, 45)
        Me.LabelBreak.Name = "LabelBreak"
        Me.LabelBreak.Size = New System.Drawing.Size(70, 12)
        Me.LabelBreak.TabIndex = 3
        Me.LabelBreak.Text = "休憩・自由行"
        '
        'TextBoxBreakName
        '
        Me.TextBoxBreakName.Location = New System.Drawing.Point(88, 41)
        Me.TextBoxBreakName.Name = "TextBoxBreakName"
        Me.TextBoxBreakName.Size = New System.Drawing.Size(150, 19)
        Me.TextBoxBreakName.TabIndex = 4
        '
        'NumericUpDownBreakMin
        '
        Me.NumericUpDownBreakMin.Location = New System.Drawing.Point(244, 41)
        Me.NumericUpDownBreakMin.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDownBreakMin.Name = "NumericUpDownBreakMin"
        Me.NumericUpDownBreakMin.Size = New System.Drawing.Size(48, 19)
        Me.NumericUpDownBreakMin.TabIndex = 5
        Me.NumericUpDownBreakMin.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'LabelBreakMin
        '
        Me.LabelBreakMin.AutoSize = True
        Me.LabelBreakMin.Location = New System.Drawing.Point(294, 45)
        Me.LabelBreakMin.Name = "LabelBreakMin"
        Me.LabelBreakMin.Size = New System.Drawing.Size(17, 12)
        Me.LabelBreakMin.TabIndex = 6
        Me.LabelBreakMin.Text = "分"
        '
        'ButtonAddBreak
        '
        Me.ButtonAddBreak.Location = New System.Drawing.Point(317, 39)
        Me.ButtonAddBreak.Name = "ButtonAddBreak"
        Me.ButtonAddBreak.Size = New System.Drawing.Size(55, 23)
        Me.ButtonAddBreak.TabIndex = 7
        Me.ButtonAddBreak.Text = "挿入"
        Me.ButtonAddBreak.UseVisualStyleBackColor = True
        '
        'DataGridViewSchedule
        '
        Me.DataGridViewSchedule.AllowUserToAddRows = False
        Me.DataGridViewSchedule.AllowUserToDeleteRows = False
        Me.DataGridViewSchedule.AllowUserToResizeRows = False
        Me.DataGridViewSchedule.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewSchedule.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewSchedule.Location = New System.Drawing.Point(12, 70)
        Me.DataGridViewSchedule.MultiSelect = False
        Me.DataGridViewSchedule.Name = "DataGridViewSchedule"
        Me.DataGridViewSchedule.RowHeadersVisible = False
        Me.DataGridViewSchedule.RowTemplate.Height = 21
        Me.DataGridViewSchedule.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewSchedule.Size = New System.Drawing.Size(600, 510)
        Me.DataGridViewSchedule.TabIndex = 8
        '
        'ButtonUp
        '
        Me.ButtonUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonUp.Location = New System.Drawing.Point(620, 70)
        Me.ButtonUp.Name = "ButtonUp"
        Me.ButtonUp.Size = New System.Drawing.Size(72, 23)
        Me.ButtonUp.TabIndex = 9
        Me.ButtonUp.Text = "上へ"
        Me.ButtonUp.UseVisualStyleBackColor = True
        '
        'ButtonDown
        '
        Me.ButtonDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDown.Location = New System.Drawing.Point(620, 99)
        Me.ButtonDown.Name = "ButtonDown"
        Me.ButtonDown.Size = New System.Drawing.Size(72, 23)
        Me.ButtonDown.TabIndex = 10
        Me.ButtonDown.Text = "下へ"
        Me.ButtonDown.UseVisualStyleBackColor = True
        '
        'ButtonDuplicate
        '
        Me.ButtonDuplicate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDuplicate.Location = New System.Drawing.Point(620, 140)
        Me.ButtonDuplicate.Name = "ButtonDuplicate"
        Me.ButtonDuplicate.Size = New System.Drawing.Size(72, 23)
        Me.ButtonDuplicate.TabIndex = 11
        Me.ButtonDuplicate.Text = "複製"
        Me.ButtonDuplicate.UseVisualStyleBackColor = True
        '
        'ButtonDeleteRow
        '
        Me.ButtonDeleteRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDeleteRow.Location = New System.Drawing.Point(620, 169)
        Me.ButtonDeleteRow.Name = "ButtonDeleteRow"
        Me.ButtonDeleteRow.Size = New System.Drawing.Size(72, 23)
        Me.ButtonDeleteRow.TabIndex = 12
        Me.ButtonDeleteRow.Text = "削除"
        Me.ButtonDeleteRow.UseVisualStyleBackColor = True
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrint.Location = New System.Drawing.Point(12, 594)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrint.TabIndex = 13
        Me.ButtonPrint.Text = "印刷"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'ButtonPrintSimple
        '
        Me.ButtonPrintSimple.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrintSimple.Location = New System.Drawing.Point(93, 594)
        Me.ButtonPrintSimple.Name = "ButtonPrintSimple"
        Me.ButtonPrintSimple.Size = New System.Drawing.Size(80, 23)
        Me.ButtonPrintSimple.TabIndex = 17
        Me.ButtonPrintSimple.Text = "簡易印刷"
        Me.ButtonPrintSimple.UseVisualStyleBackColor = True
        '
        'ButtonTimeKeeper
        '
        Me.ButtonTimeKeeper.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonTimeKeeper.Location = New System.Drawing.Point(179, 594)
        Me.ButtonTimeKeeper.Name = "ButtonTimeKeeper"
        Me.ButtonTimeKeeper.Size = New System.Drawing.Size(110, 23)
        Me.ButtonTimeKeeper.TabIndex = 14
        Me.ButtonTimeKeeper.Text = "TimeKeeper出力"
        Me.ButtonTimeKeeper.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(536, 594)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 15
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(617, 594)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 16
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'PrintDocumentSchedule
        '
        '
        'PrintDocumentScheduleSimple
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(704, 631)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonTimeKeeper)
        Me.Controls.Add(Me.ButtonPrintSimple)
        Me.Controls.Add(Me.ButtonPrint)
        Me.Controls.Add(Me.ButtonDeleteRow)
        Me.Controls.Add(Me.ButtonDuplicate)
        Me.Controls.Add(Me.ButtonDown)
        Me.Controls.Add(Me.ButtonUp)
        Me.Controls.Add(Me.DataGridViewSchedule)
        Me.Controls.Add(Me.ButtonAddBreak)
        Me.Controls.Add(Me.LabelBreakMin)
        Me.Controls.Add(Me.NumericUpDownBreakMin)
        Me.Controls.Add(Me.TextBoxBreakName)
        Me.Controls.Add(Me.LabelBreak)
        Me.Controls.Add(Me.ButtonGenerate)
        Me.Controls.Add(Me.NumericUpDownInterchange)
        Me.Controls.Add(Me.LabelInterchange)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "FormSchedule"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "タイムスケジュール"
        CType(Me.NumericUpDownInterchange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownBreakMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelInterchange As Label
    Friend WithEvents NumericUpDownInterchange As NumericUpDown
    Friend WithEvents ButtonGenerate As Button
    Friend WithEvents LabelBreak As Label
    Friend WithEvents TextBoxBreakName As TextBox
    Friend WithEvents NumericUpDownBreakMin As NumericUpDown
    Friend WithEvents LabelBreakMin As Label
    Friend WithEvents ButtonAddBreak As Button
    Friend WithEvents DataGridViewSchedule As DataGridView
    Friend WithEvents ButtonUp As Button
    Friend WithEvents ButtonDown As Button
    Friend WithEvents ButtonDuplicate As Button
    Friend WithEvents ButtonDeleteRow As Button
    Friend WithEvents ButtonPrint As Button
    Friend WithEvents ButtonPrintSimple As Button
    Friend WithEvents ButtonTimeKeeper As Button
    Friend WithEvents ButtonOK As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents PrintDocumentSchedule As Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocumentScheduleSimple As Drawing.Printing.PrintDocument
End Class
