''' <summary>
''' On each resize, hides LabelDiff below 1358 pixels wide and LabelGap below 1182, so a 1200-wide
''' row keeps LabelGap but drops LabelDiff.
''' </summary>
Public Class UserControlRaceRow

    Private Sub UserControlRaceRow_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.Width < 1358 Then
            Me.LabelDiff.Visible = False
        Else
            Me.LabelDiff.Visible = True
        End If

        If Me.Width < 1182 Then
            Me.LabelGap.Visible = False
        Else
            Me.LabelGap.Visible = True
        End If
    End Sub
End Class
