''' <summary>
''' Asks for the file of drivers to import into the class shown in TextBoxClassName; the caller
''' reads TextBoxFileName after OK.
''' </summary>
Public Class DialogDriverImp

    Private Sub ButtonBrowse_Click(sender As Object, e As EventArgs) Handles ButtonBrowse.Click
        If TextBoxFileName.Text <> "" Then OpenFileDialogDriver.FileName = TextBoxFileName.Text
        If OpenFileDialogDriver.ShowDialog(Me) = DialogResult.OK Then
            TextBoxFileName.Text = OpenFileDialogDriver.FileName
        End If
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        ' The import deletes the class's drivers before it opens the file, so a file that is not
        ' there is refused here.
        If TextBoxFileName.Text <> "" AndAlso Not IO.File.Exists(TextBoxFileName.Text) Then
            MsgBox(TextBoxFileName.Text & " is not found.")
            Return
        End If
        DialogResult = DialogResult.OK
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
