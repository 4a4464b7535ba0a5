<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControlRaceRow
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
        Me.LabelPosUpdate = New System.Windows.Forms.Label()
        Me.LabelPos = New System.Windows.Forms.Label()
        Me.LabelBestLap = New System.Windows.Forms.Label()
        Me.LabelLastLapTime = New System.Windows.Forms.Label()
        Me.LabelRaceTime = New System.Windows.Forms.Label()
        Me.LabelLap = New System.Windows.Forms.Label()
        Me.LabelName = New System.Windows.Forms.Label()
        Me.LabelNo = New System.Windows.Forms.Label()
        Me.LabelTeam = New System.Windows.Forms.Label()
        Me.LabelGap = New System.Windows.Forms.Label()
        Me.LabelDiff = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelPosUpdate
        '
        Me.LabelPosUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPosUpdate.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelPosUpdate.ForeColor = System.Drawing.Color.White
        Me.LabelPosUpdate.Location = New System.Drawing.Point(1893, 3)
        Me.LabelPosUpdate.Name = "LabelPosUpdate"
        Me.LabelPosUpdate.Size = New System.Drawing.Size(25, 35)
        Me.LabelPosUpdate.TabIndex = 176
        Me.LabelPosUpdate.Text = "*"
        Me.LabelPosUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPos
        '
        Me.LabelPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPos.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelPos.ForeColor = System.Drawing.Color.White
        Me.LabelPos.Location = New System.Drawing.Point(1824, 0)
        Me.LabelPos.Name = "LabelPos"
        Me.LabelPos.Size = New System.Drawing.Size(76, 35)
        Me.LabelPos.TabIndex = 175
        Me.LabelPos.Text = "P00"
        Me.LabelPos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap
        '
        Me.LabelBestLap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap.Location = New System.Drawing.Point(1685, 0)
        Me.LabelBestLap.Name = "LabelBestLap"
        Me.LabelBestLap.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap.TabIndex = 174
        Me.LabelBestLap.Text = "999.999"
        Me.LabelBestLap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLastLapTime
        '
        Me.LabelLastLapTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLastLapTime.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLastLapTime.ForeColor = System.Drawing.Color.White
        Me.LabelLastLapTime.Location = New System.Drawing.Point(1546, 0)
        Me.LabelLastLapTime.Name = "LabelLastLapTime"
        Me.LabelLastLapTime.Size = New System.Drawing.Size(133, 35)
        Me.LabelLastLapTime.TabIndex = 173
        Me.LabelLastLapTime.Text = "999.999"
        Me.LabelLastLapTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime
        '
        Me.LabelRaceTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime.Location = New System.Drawing.Point(1379, 0)
        Me.LabelRaceTime.Name = "LabelRaceTime"
        Me.LabelRaceTime.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime.TabIndex = 172
        Me.LabelRaceTime.Text = "00:00.000"
        Me.LabelRaceTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap
        '
        Me.LabelLap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap.ForeColor = System.Drawing.Color.White
        Me.LabelLap.Location = New System.Drawing.Point(1294, 0)
        Me.LabelLap.Name = "LabelLap"
        Me.LabelLap.Size = New System.Drawing.Size(87, 35)
        Me.LabelLap.TabIndex = 171
        Me.LabelLap.Text = "0000"
        Me.LabelLap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName
        '
        Me.LabelName.AutoEllipsis = True
        Me.LabelName.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName.ForeColor = System.Drawing.Color.White
        Me.LabelName.Location = New System.Drawing.Point(84, 0)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(350, 35)
        Me.LabelName.TabIndex = 170
        Me.LabelName.Text = "Name HOGE Hoge"
        '
        'LabelNo
        '
        Me.LabelNo.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo.ForeColor = System.Drawing.Color.White
        Me.LabelNo.Location = New System.Drawing.Point(-4, 0)
        Me.LabelNo.Name = "LabelNo"
        Me.LabelNo.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo.TabIndex = 169
        Me.LabelNo.Text = "#00"
        Me.LabelNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelTeam
        '
        Me.LabelTeam.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam.AutoEllipsis = True
        Me.LabelTeam.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam.ForeColor = System.Drawing.Color.White
        Me.LabelTeam.Location = New System.Drawing.Point(440, 0)
        Me.LabelTeam.Name = "LabelTeam"
        Me.LabelTeam.Size = New System.Drawing.Size(576, 35)
        Me.LabelTeam.TabIndex = 177
        Me.LabelTeam.Text = "Team hoge hoge"
        '
        'LabelGap
        '
        Me.LabelGap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelGap.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelGap.ForeColor = System.Drawing.Color.White
        Me.LabelGap.Location = New System.Drawing.Point(1161, 0)
        Me.LabelGap.Name = "LabelGap"
        Me.LabelGap.Size = New System.Drawing.Size(133, 35)
        Me.LabelGap.TabIndex = 178
        Me.LabelGap.Text = "999.999"
        Me.LabelGap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelDiff
        '
        Me.LabelDiff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDiff.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelDiff.ForeColor = System.Drawing.Color.White
        Me.LabelDiff.Location = New System.Drawing.Point(1022, 0)
        Me.LabelDiff.Name = "LabelDiff"
        Me.LabelDiff.Size = New System.Drawing.Size(133, 35)
        Me.LabelDiff.TabIndex = 179
        Me.LabelDiff.Text = "999.999"
        Me.LabelDiff.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UserControlRaceRow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.Controls.Add(Me.LabelDiff)
        Me.Controls.Add(Me.LabelGap)
        Me.Controls.Add(Me.LabelPosUpdate)
        Me.Controls.Add(Me.LabelPos)
        Me.Controls.Add(Me.LabelBestLap)
        Me.Controls.Add(Me.LabelLastLapTime)
        Me.Controls.Add(Me.LabelRaceTime)
        Me.Controls.Add(Me.LabelLap)
        Me.Controls.Add(Me.LabelName)
        Me.Controls.Add(Me.LabelNo)
        Me.Controls.Add(Me.LabelTeam)
        Me.Name = "UserControlRaceRow"
        Me.Size = New System.Drawing.Size(1920, 35)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelPosUpdate As Label
    Friend WithEvents LabelPos As Label
    Friend WithEvents LabelBestLap As Label
    Friend WithEvents LabelLastLapTime As Label
    Friend WithEvents LabelRaceTime As Label
    Friend WithEvents LabelLap As Label
    Friend WithEvents LabelName As Label
    Friend WithEvents LabelNo As Label
    Friend WithEvents LabelTeam As Label
    Friend WithEvents LabelGap As Label
    Friend WithEvents LabelDiff As Label
End Class
