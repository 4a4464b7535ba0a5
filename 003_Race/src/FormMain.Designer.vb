<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonEvent = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ButtonEvent
        '
        Me.ButtonEvent.Location = New System.Drawing.Point(12, 12)
        Me.ButtonEvent.Name = "ButtonEvent"
        Me.ButtonEvent.Size = New System.Drawing.Size(160, 40)
        Me.ButtonEvent.TabIndex = 0
        Me.ButtonEvent.Text = "Event Settings"
        Me.ButtonEvent.UseVisualStyleBackColor = True
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(184, 64)
        Me.Controls.Add(Me.ButtonEvent)
        Me.Name = "FormMain"
        Me.Text = "Race"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ButtonEvent As System.Windows.Forms.Button
End Class
