<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogEventDriver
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
        Me.LabelClassName = New System.Windows.Forms.Label()
        Me.TextBoxClassName = New System.Windows.Forms.TextBox()
        Me.LabelTpNo = New System.Windows.Forms.Label()
        Me.TextBoxTpNo = New System.Windows.Forms.TextBox()
        Me.LabelDriverName = New System.Windows.Forms.Label()
        Me.TextBoxDriverName = New System.Windows.Forms.TextBox()
        Me.LabelDriverSub = New System.Windows.Forms.Label()
        Me.TextBoxDriverSub = New System.Windows.Forms.TextBox()
        Me.LabelDriverTeam = New System.Windows.Forms.Label()
        Me.TextBoxDriverTeam = New System.Windows.Forms.TextBox()
        Me.LabelSuggest = New System.Windows.Forms.Label()
        Me.ListViewSuggest = New System.Windows.Forms.ListView()
        Me.ColumnHeaderTpNo = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderName = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderSub = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderTeam = New System.Windows.Forms.ColumnHeader()
        Me.CheckBoxShowHidden = New System.Windows.Forms.CheckBox()
        Me.ButtonUse = New System.Windows.Forms.Button()
        Me.ButtonHide = New System.Windows.Forms.Button()
        Me.ButtonRestore = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelClassName
        '
        Me.LabelClassName.AutoSize = True
        Me.LabelClassName.Location = New System.Drawing.Point(12, 15)
        Me.LabelClassName.Name = "LabelClassName"
        Me.LabelClassName.Text = "Class"
        Me.LabelClassName.TabIndex = 0
        '
        'TextBoxClassName
        '
        Me.TextBoxClassName.Location = New System.Drawing.Point(90, 12)
        Me.TextBoxClassName.Name = "TextBoxClassName"
        Me.TextBoxClassName.Size = New System.Drawing.Size(250, 19)
        Me.TextBoxClassName.ReadOnly = True
        Me.TextBoxClassName.TabStop = False
        Me.TextBoxClassName.TabIndex = 1
        '
        'LabelTpNo
        '
        Me.LabelTpNo.AutoSize = True
        Me.LabelTpNo.Location = New System.Drawing.Point(12, 43)
        Me.LabelTpNo.Name = "LabelTpNo"
        Me.LabelTpNo.Text = "TP No"
        Me.LabelTpNo.TabIndex = 2
        '
        'TextBoxTpNo
        '
        Me.TextBoxTpNo.Location = New System.Drawing.Point(90, 40)
        Me.TextBoxTpNo.Name = "TextBoxTpNo"
        Me.TextBoxTpNo.Size = New System.Drawing.Size(120, 19)
        Me.TextBoxTpNo.TabIndex = 3
        '
        'LabelDriverName
        '
        Me.LabelDriverName.AutoSize = True
        Me.LabelDriverName.Location = New System.Drawing.Point(12, 71)
        Me.LabelDriverName.Name = "LabelDriverName"
        Me.LabelDriverName.Text = "Name"
        Me.LabelDriverName.TabIndex = 4
        '
        'TextBoxDriverName
        '
        Me.TextBoxDriverName.Location = New System.Drawing.Point(90, 68)
        Me.TextBoxDriverName.Name = "TextBoxDriverName"
        Me.TextBoxDriverName.Size = New System.Drawing.Size(250, 19)
        Me.TextBoxDriverName.TabIndex = 5
        '
        'LabelDriverSub
        '
        Me.LabelDriverSub.AutoSize = True
        Me.LabelDriverSub.Location = New System.Drawing.Point(12, 99)
        Me.LabelDriverSub.Name = "LabelDriverSub"
        Me.LabelDriverSub.Text = "Sub Name"
        Me.LabelDriverSub.TabIndex = 6
        '
        'TextBoxDriverSub
        '
        Me.TextBoxDriverSub.Location = New System.Drawing.Point(90, 96)
        Me.TextBoxDriverSub.Name = "TextBoxDriverSub"
        Me.TextBoxDriverSub.Size = New System.Drawing.Size(250, 19)
        Me.TextBoxDriverSub.TabIndex = 7
        '
        'LabelDriverTeam
        '
        Me.LabelDriverTeam.AutoSize = True
        Me.LabelDriverTeam.Location = New System.Drawing.Point(12, 127)
        Me.LabelDriverTeam.Name = "LabelDriverTeam"
        Me.LabelDriverTeam.Text = "Team"
        Me.LabelDriverTeam.TabIndex = 8
        '
        'TextBoxDriverTeam
        '
        Me.TextBoxDriverTeam.Location = New System.Drawing.Point(90, 124)
        Me.TextBoxDriverTeam.Name = "TextBoxDriverTeam"
        Me.TextBoxDriverTeam.Size = New System.Drawing.Size(250, 19)
        Me.TextBoxDriverTeam.TabIndex = 9
        '
        'LabelSuggest
        '
        Me.LabelSuggest.AutoSize = True
        Me.LabelSuggest.Location = New System.Drawing.Point(12, 158)
        Me.LabelSuggest.Name = "LabelSuggest"
        Me.LabelSuggest.Text = "Drivers of earlier events"
        Me.LabelSuggest.TabIndex = 10
        '
        'ListViewSuggest
        '
        Me.ListViewSuggest.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewSuggest.FullRowSelect = True
        Me.ListViewSuggest.GridLines = True
        Me.ListViewSuggest.HideSelection = False
        Me.ListViewSuggest.Location = New System.Drawing.Point(12, 176)
        Me.ListViewSuggest.Name = "ListViewSuggest"
        Me.ListViewSuggest.MultiSelect = False
        Me.ListViewSuggest.Size = New System.Drawing.Size(520, 180)
        Me.ListViewSuggest.UseCompatibleStateImageBehavior = False
        Me.ListViewSuggest.View = System.Windows.Forms.View.Details
        Me.ListViewSuggest.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderTpNo, Me.ColumnHeaderName, Me.ColumnHeaderSub, Me.ColumnHeaderTeam})
        Me.ListViewSuggest.TabIndex = 11
        '
        'ColumnHeaderTpNo
        '
        Me.ColumnHeaderTpNo.Text = "TP No"
        Me.ColumnHeaderTpNo.Width = 80
        '
        'ColumnHeaderName
        '
        Me.ColumnHeaderName.Text = "Name"
        Me.ColumnHeaderName.Width = 150
        '
        'ColumnHeaderSub
        '
        Me.ColumnHeaderSub.Text = "Sub Name"
        Me.ColumnHeaderSub.Width = 130
        '
        'ColumnHeaderTeam
        '
        Me.ColumnHeaderTeam.Text = "Team"
        Me.ColumnHeaderTeam.Width = 130
        '
        'CheckBoxShowHidden
        '
        Me.CheckBoxShowHidden.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxShowHidden.AutoSize = True
        Me.CheckBoxShowHidden.Location = New System.Drawing.Point(12, 366)
        Me.CheckBoxShowHidden.Name = "CheckBoxShowHidden"
        Me.CheckBoxShowHidden.Text = "Show hidden"
        Me.CheckBoxShowHidden.UseVisualStyleBackColor = True
        Me.CheckBoxShowHidden.TabIndex = 16
        '
        'ButtonUse
        '
        Me.ButtonUse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonUse.Location = New System.Drawing.Point(295, 362)
        Me.ButtonUse.Name = "ButtonUse"
        Me.ButtonUse.Size = New System.Drawing.Size(75, 23)
        Me.ButtonUse.Text = "Use"
        Me.ButtonUse.UseVisualStyleBackColor = True
        Me.ButtonUse.TabIndex = 17
        '
        'ButtonHide
        '
        Me.ButtonHide.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonHide.Location = New System.Drawing.Point(376, 362)
        Me.ButtonHide.Name = "ButtonHide"
        Me.ButtonHide.Size = New System.Drawing.Size(75, 23)
        Me.ButtonHide.Text = "Hide"
        Me.ButtonHide.UseVisualStyleBackColor = True
        Me.ButtonHide.TabIndex = 18
        '
        'ButtonRestore
        '
        Me.ButtonRestore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRestore.Location = New System.Drawing.Point(457, 362)
        Me.ButtonRestore.Name = "ButtonRestore"
        Me.ButtonRestore.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRestore.Text = "Restore"
        Me.ButtonRestore.UseVisualStyleBackColor = True
        Me.ButtonRestore.TabIndex = 19
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(376, 400)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        Me.ButtonOK.TabIndex = 20
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(457, 400)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.TabIndex = 21
        '
        'DialogEventDriver
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(544, 435)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonRestore)
        Me.Controls.Add(Me.ButtonHide)
        Me.Controls.Add(Me.ButtonUse)
        Me.Controls.Add(Me.CheckBoxShowHidden)
        Me.Controls.Add(Me.ListViewSuggest)
        Me.Controls.Add(Me.LabelSuggest)
        Me.Controls.Add(Me.TextBoxDriverTeam)
        Me.Controls.Add(Me.LabelDriverTeam)
        Me.Controls.Add(Me.TextBoxDriverSub)
        Me.Controls.Add(Me.LabelDriverSub)
        Me.Controls.Add(Me.TextBoxDriverName)
        Me.Controls.Add(Me.LabelDriverName)
        Me.Controls.Add(Me.TextBoxTpNo)
        Me.Controls.Add(Me.LabelTpNo)
        Me.Controls.Add(Me.TextBoxClassName)
        Me.Controls.Add(Me.LabelClassName)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogEventDriver"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Driver"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelClassName As System.Windows.Forms.Label
    Friend WithEvents TextBoxClassName As System.Windows.Forms.TextBox
    Friend WithEvents LabelTpNo As System.Windows.Forms.Label
    Friend WithEvents TextBoxTpNo As System.Windows.Forms.TextBox
    Friend WithEvents LabelDriverName As System.Windows.Forms.Label
    Friend WithEvents TextBoxDriverName As System.Windows.Forms.TextBox
    Friend WithEvents LabelDriverSub As System.Windows.Forms.Label
    Friend WithEvents TextBoxDriverSub As System.Windows.Forms.TextBox
    Friend WithEvents LabelDriverTeam As System.Windows.Forms.Label
    Friend WithEvents TextBoxDriverTeam As System.Windows.Forms.TextBox
    Friend WithEvents LabelSuggest As System.Windows.Forms.Label
    Friend WithEvents ListViewSuggest As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeaderTpNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderSub As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderTeam As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBoxShowHidden As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonUse As System.Windows.Forms.Button
    Friend WithEvents ButtonHide As System.Windows.Forms.Button
    Friend WithEvents ButtonRestore As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
