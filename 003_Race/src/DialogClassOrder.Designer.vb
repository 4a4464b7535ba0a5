<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogClassOrder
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
        ButtonOK = New Button()
        ButtonCancel = New Button()
        Panel1 = New Panel()
        LabelInfo = New Label()
        SuspendLayout()
        ' 
        ' ButtonOK
        ' 
        ButtonOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        ButtonOK.Location = New Point(172, 531)
        ButtonOK.Name = "ButtonOK"
        ButtonOK.Size = New Size(75, 23)
        ButtonOK.TabIndex = 0
        ButtonOK.Text = "OK"
        ButtonOK.UseVisualStyleBackColor = True
        ' 
        ' ButtonCancel
        ' 
        ButtonCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        ButtonCancel.DialogResult = DialogResult.Cancel
        ButtonCancel.Location = New Point(253, 531)
        ButtonCancel.Name = "ButtonCancel"
        ButtonCancel.Size = New Size(75, 23)
        ButtonCancel.TabIndex = 1
        ButtonCancel.Text = "Cancel"
        ButtonCancel.UseVisualStyleBackColor = True
        ' 
        ' Panel1
        ' 
        Panel1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Panel1.AutoScroll = True
        Panel1.BackColor = Color.LightGray
        Panel1.Location = New Point(2, 4)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(336, 514)
        Panel1.TabIndex = 2
        ' 
        ' LabelInfo
        ' 
        LabelInfo.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        LabelInfo.AutoSize = True
        LabelInfo.Location = New Point(12, 537)
        LabelInfo.Name = "LabelInfo"
        LabelInfo.Size = New Size(133, 12)
        LabelInfo.TabIndex = 3
        LabelInfo.Text = "ドラッグで走行順に並び替え"
        ' 
        ' DialogClassOrder
        ' 
        AcceptButton = ButtonOK
        AutoScaleDimensions = New SizeF(6F, 12F)
        AutoScaleMode = AutoScaleMode.Font
        CancelButton = ButtonCancel
        ClientSize = New Size(340, 562)
        ControlBox = False
        Controls.Add(LabelInfo)
        Controls.Add(Panel1)
        Controls.Add(ButtonCancel)
        Controls.Add(ButtonOK)
        MinimizeBox = False
        Name = "DialogClassOrder"
        StartPosition = FormStartPosition.CenterScreen
        Text = "予選順序"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents ButtonOK As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents LabelInfo As Label
End Class
