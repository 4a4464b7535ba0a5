<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogEvent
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
        Me.LabelEventName = New System.Windows.Forms.Label()
        Me.TextBoxEventName = New System.Windows.Forms.TextBox()
        Me.LabelFirstDay = New System.Windows.Forms.Label()
        Me.DateTimePickerFirstDay = New System.Windows.Forms.DateTimePicker()
        Me.LabelEventDates = New System.Windows.Forms.Label()
        Me.ComboBoxEventDates = New System.Windows.Forms.ComboBox()
        Me.LabelCPRaceCount = New System.Windows.Forms.Label()
        Me.ComboBoxCPRaceCount = New System.Windows.Forms.ComboBox()
        Me.LabelQFRaceCount = New System.Windows.Forms.Label()
        Me.ComboBoxQFRaceCount = New System.Windows.Forms.ComboBox()
        Me.LabelFinalRaceCount = New System.Windows.Forms.Label()
        Me.ComboBoxFinalRaceCount = New System.Windows.Forms.ComboBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelEventName
        '
        Me.LabelEventName.AutoSize = True
        Me.LabelEventName.Location = New System.Drawing.Point(12, 15)
        Me.LabelEventName.Name = "LabelEventName"
        Me.LabelEventName.TabIndex = 0
        Me.LabelEventName.Text = "Event Name"
        '
        'TextBoxEventName
        '
        Me.TextBoxEventName.Location = New System.Drawing.Point(120, 12)
        Me.TextBoxEventName.Name = "TextBoxEventName"
        Me.TextBoxEventName.Size = New System.Drawing.Size(250, 19)
        Me.TextBoxEventName.TabIndex = 1
        '
        'LabelFirstDay
        '
        Me.LabelFirstDay.AutoSize = True
        Me.LabelFirstDay.Location = New System.Drawing.Point(12, 43)
        Me.LabelFirstDay.Name = "LabelFirstDay"
        Me.LabelFirstDay.TabIndex = 2
        Me.LabelFirstDay.Text = "Event Date"
        '
        'DateTimePickerFirstDay
        '
        Me.DateTimePickerFirstDay.CustomFormat = "yyyy/MM/dd"
        Me.DateTimePickerFirstDay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerFirstDay.Location = New System.Drawing.Point(120, 40)
        Me.DateTimePickerFirstDay.Name = "DateTimePickerFirstDay"
        Me.DateTimePickerFirstDay.Size = New System.Drawing.Size(120, 19)
        Me.DateTimePickerFirstDay.TabIndex = 3
        '
        'LabelEventDates
        '
        Me.LabelEventDates.AutoSize = True
        Me.LabelEventDates.Location = New System.Drawing.Point(12, 71)
        Me.LabelEventDates.Name = "LabelEventDates"
        Me.LabelEventDates.TabIndex = 4
        Me.LabelEventDates.Text = "Days"
        '
        'ComboBoxEventDates
        '
        Me.ComboBoxEventDates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEventDates.FormattingEnabled = True
        Me.ComboBoxEventDates.Items.AddRange(New Object() {"1 Day", "2 Days", "3 Days"})
        Me.ComboBoxEventDates.Location = New System.Drawing.Point(120, 68)
        Me.ComboBoxEventDates.Name = "ComboBoxEventDates"
        Me.ComboBoxEventDates.Size = New System.Drawing.Size(80, 20)
        Me.ComboBoxEventDates.TabIndex = 5
        '
        'LabelCPRaceCount
        '
        Me.LabelCPRaceCount.AutoSize = True
        Me.LabelCPRaceCount.Location = New System.Drawing.Point(12, 99)
        Me.LabelCPRaceCount.Name = "LabelCPRaceCount"
        Me.LabelCPRaceCount.TabIndex = 6
        Me.LabelCPRaceCount.Text = "Number of CP"
        '
        'ComboBoxCPRaceCount
        '
        Me.ComboBoxCPRaceCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCPRaceCount.FormattingEnabled = True
        Me.ComboBoxCPRaceCount.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.ComboBoxCPRaceCount.Location = New System.Drawing.Point(120, 96)
        Me.ComboBoxCPRaceCount.Name = "ComboBoxCPRaceCount"
        Me.ComboBoxCPRaceCount.Size = New System.Drawing.Size(80, 20)
        Me.ComboBoxCPRaceCount.TabIndex = 7
        '
        'LabelQFRaceCount
        '
        Me.LabelQFRaceCount.AutoSize = True
        Me.LabelQFRaceCount.Location = New System.Drawing.Point(12, 127)
        Me.LabelQFRaceCount.Name = "LabelQFRaceCount"
        Me.LabelQFRaceCount.TabIndex = 8
        Me.LabelQFRaceCount.Text = "Number of QF"
        '
        'ComboBoxQFRaceCount
        '
        Me.ComboBoxQFRaceCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxQFRaceCount.FormattingEnabled = True
        Me.ComboBoxQFRaceCount.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.ComboBoxQFRaceCount.Location = New System.Drawing.Point(120, 124)
        Me.ComboBoxQFRaceCount.Name = "ComboBoxQFRaceCount"
        Me.ComboBoxQFRaceCount.Size = New System.Drawing.Size(80, 20)
        Me.ComboBoxQFRaceCount.TabIndex = 9
        '
        'LabelFinalRaceCount
        '
        Me.LabelFinalRaceCount.AutoSize = True
        Me.LabelFinalRaceCount.Location = New System.Drawing.Point(12, 155)
        Me.LabelFinalRaceCount.Name = "LabelFinalRaceCount"
        Me.LabelFinalRaceCount.TabIndex = 10
        Me.LabelFinalRaceCount.Text = "Number of Final"
        '
        'ComboBoxFinalRaceCount
        '
        Me.ComboBoxFinalRaceCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFinalRaceCount.FormattingEnabled = True
        Me.ComboBoxFinalRaceCount.Items.AddRange(New Object() {"1", "2", "3"})
        Me.ComboBoxFinalRaceCount.Location = New System.Drawing.Point(120, 152)
        Me.ComboBoxFinalRaceCount.Name = "ComboBoxFinalRaceCount"
        Me.ComboBoxFinalRaceCount.Size = New System.Drawing.Size(80, 20)
        Me.ComboBoxFinalRaceCount.TabIndex = 11
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(214, 190)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 12
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(295, 190)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 13
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'DialogEvent
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(382, 225)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ComboBoxFinalRaceCount)
        Me.Controls.Add(Me.LabelFinalRaceCount)
        Me.Controls.Add(Me.ComboBoxQFRaceCount)
        Me.Controls.Add(Me.LabelQFRaceCount)
        Me.Controls.Add(Me.ComboBoxCPRaceCount)
        Me.Controls.Add(Me.LabelCPRaceCount)
        Me.Controls.Add(Me.ComboBoxEventDates)
        Me.Controls.Add(Me.LabelEventDates)
        Me.Controls.Add(Me.DateTimePickerFirstDay)
        Me.Controls.Add(Me.LabelFirstDay)
        Me.Controls.Add(Me.TextBoxEventName)
        Me.Controls.Add(Me.LabelEventName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogEvent"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Event"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelEventName As System.Windows.Forms.Label
    Friend WithEvents TextBoxEventName As System.Windows.Forms.TextBox
    Friend WithEvents LabelFirstDay As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerFirstDay As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabelEventDates As System.Windows.Forms.Label
    Friend WithEvents ComboBoxEventDates As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCPRaceCount As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCPRaceCount As System.Windows.Forms.ComboBox
    Friend WithEvents LabelQFRaceCount As System.Windows.Forms.Label
    Friend WithEvents ComboBoxQFRaceCount As System.Windows.Forms.ComboBox
    Friend WithEvents LabelFinalRaceCount As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFinalRaceCount As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
