<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControlDriver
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
        Me.LabelCarNo = New System.Windows.Forms.Label()
        Me.LabelName = New System.Windows.Forms.Label()
        Me.LabelTPN = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelCarNo
        '
        Me.LabelCarNo.AutoEllipsis = True
        Me.LabelCarNo.Location = New System.Drawing.Point(1, 2)
        Me.LabelCarNo.Name = "LabelCarNo"
        Me.LabelCarNo.Size = New System.Drawing.Size(29, 16)
        Me.LabelCarNo.TabIndex = 0
        '
        'LabelName
        '
        Me.LabelName.AutoEllipsis = True
        Me.LabelName.Location = New System.Drawing.Point(30, 2)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(78, 16)
        Me.LabelName.TabIndex = 1
        '
        'LabelTPN
        '
        Me.LabelTPN.AutoEllipsis = True
        Me.LabelTPN.Location = New System.Drawing.Point(108, 2)
        Me.LabelTPN.Name = "LabelTPN"
        Me.LabelTPN.Size = New System.Drawing.Size(50, 16)
        Me.LabelTPN.ForeColor = System.Drawing.Color.DimGray
        Me.LabelTPN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelTPN.TabIndex = 2
        '
        'UserControlDriver
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.LabelTPN)
        Me.Controls.Add(Me.LabelName)
        Me.Controls.Add(Me.LabelCarNo)
        Me.Name = "UserControlDriver"
        Me.Size = New System.Drawing.Size(160, 22)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelCarNo As System.Windows.Forms.Label
    Friend WithEvents LabelName As System.Windows.Forms.Label
    Friend WithEvents LabelTPN As System.Windows.Forms.Label
End Class
