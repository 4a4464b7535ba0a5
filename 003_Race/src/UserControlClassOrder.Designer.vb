<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControlClassOrder
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.LabelOrder = New System.Windows.Forms.Label()
        Me.LabelName = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelOrder
        '
        Me.LabelOrder.AutoEllipsis = True
        Me.LabelOrder.Location = New System.Drawing.Point(4, 2)
        Me.LabelOrder.Name = "LabelOrder"
        Me.LabelOrder.Size = New System.Drawing.Size(24, 16)
        Me.LabelOrder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelOrder.TabIndex = 0
        '
        'LabelName
        '
        Me.LabelName.AutoEllipsis = True
        Me.LabelName.Location = New System.Drawing.Point(34, 2)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(260, 16)
        Me.LabelName.TabIndex = 1
        '
        'UserControlClassOrder
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.LabelName)
        Me.Controls.Add(Me.LabelOrder)
        Me.Name = "UserControlClassOrder"
        Me.Size = New System.Drawing.Size(300, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelOrder As System.Windows.Forms.Label
    Friend WithEvents LabelName As System.Windows.Forms.Label
End Class
