''' <summary>
''' Edits transponder number, name, sub name and team of the driver given to InitInfo; they are
''' written back on OK only. A new driver (NewFlg) is refused while its transponder number is
''' used in the class. The list below offers drivers of earlier events (CRaceDriver.Sugest):
''' Use fills the fields, Hide and Restore take a candidate off the list and back.
''' </summary>
Public Class DialogEventDriver

    ''' <summary>
    ''' This is set by the caller before showing the dialog, and the dialog never changes it. When
    ''' it is True, OK refuses a transponder number already used in the class.
    ''' </summary>
    Public NewFlg As Boolean

    Private mDriver As CRaceDriver
    ''' <summary>
    ''' While this is True, TextChanged does not rebuild the list. Filling four boxes from code then
    ''' runs Sugest once instead of four times, and Use keeps the current list.
    ''' </summary>
    Private mFilling As Boolean

    Public Sub InitInfo(pDriver As CRaceDriver)
        mDriver = pDriver
        mFilling = True
        TextBoxTpNo.Text = pDriver.TpNo
        TextBoxDriverName.Text = pDriver.DriverName
        TextBoxDriverSub.Text = pDriver.DriverSub
        TextBoxDriverTeam.Text = pDriver.DriverTeam
        mFilling = False
        ' The list is built once, after all four fields hold the driver's values.
        UpdateSuggestList()
    End Sub

    Private Sub UpdateSuggestList()

        ListViewSuggest.Items.Clear()
        ' The current field texts are the filters. The last argument is True when hidden
        ' candidates are to be left out.
        Dim vList As List(Of CRaceDriver) = mDriver.Sugest(TextBoxTpNo.Text, TextBoxDriverName.Text, TextBoxDriverSub.Text, TextBoxDriverTeam.Text,
                                                          Not CheckBoxShowHidden.Checked)
        For Each vCandidate As CRaceDriver In vList
            Dim vItem As New ListViewItem(vCandidate.TpNo)
            vItem.SubItems.Add(vCandidate.DriverName)
            vItem.SubItems.Add(vCandidate.DriverSub)
            vItem.SubItems.Add(vCandidate.DriverTeam)
            ' Hidden candidates appear only when Show Hidden is checked, and they are drawn gray
            ' to tell them apart.
            If vCandidate.Hidden Then vItem.ForeColor = Color.Gray
            ' The candidate is kept on the item so SelectedCandidate can give it back for Use,
            ' Hide and Restore.
            vItem.Tag = vCandidate
            ListViewSuggest.Items.Add(vItem)
        Next
        ' Clearing the list drops the selection, so the buttons are refreshed after every rebuild.
        UpdateButtons()

    End Sub

    Private Function SelectedCandidate() As CRaceDriver
        If ListViewSuggest.SelectedItems.Count = 0 Then Return Nothing
        Return CType(ListViewSuggest.SelectedItems(0).Tag, CRaceDriver)
    End Function

    Private Sub UpdateButtons()
        Dim vCandidate As CRaceDriver = SelectedCandidate()
        ButtonUse.Enabled = vCandidate IsNot Nothing
        ButtonHide.Enabled = vCandidate IsNot Nothing AndAlso Not vCandidate.Hidden
        ButtonRestore.Enabled = vCandidate IsNot Nothing AndAlso vCandidate.Hidden
    End Sub

    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs) Handles TextBoxTpNo.TextChanged, TextBoxDriverName.TextChanged,
        TextBoxDriverSub.TextChanged, TextBoxDriverTeam.TextChanged, CheckBoxShowHidden.CheckedChanged
        ' mDriver is Nothing until InitInfo runs, and Sugest is called on it.
        If mFilling OrElse mDriver Is Nothing Then Return
        UpdateSuggestList()
    End Sub

    Private Sub ListViewSuggest_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListViewSuggest.SelectedIndexChanged
        UpdateButtons()
    End Sub

    Private Sub ButtonUse_Click(sender As Object, e As EventArgs) Handles ButtonUse.Click, ListViewSuggest.DoubleClick
        Dim vCandidate As CRaceDriver = SelectedCandidate()
        If vCandidate Is Nothing Then Return
        ' The list stays as it is while the fields take the candidate's values.
        mFilling = True
        TextBoxTpNo.Text = vCandidate.TpNo
        TextBoxDriverName.Text = vCandidate.DriverName
        TextBoxDriverSub.Text = vCandidate.DriverSub
        TextBoxDriverTeam.Text = vCandidate.DriverTeam
        mFilling = False
    End Sub

    Private Sub ButtonHide_Click(sender As Object, e As EventArgs) Handles ButtonHide.Click
        Dim vCandidate As CRaceDriver = SelectedCandidate()
        If vCandidate Is Nothing Then Return
        vCandidate.HideSuggestCandidate()
        ' The list is rebuilt, so a hidden candidate drops out unless Show Hidden is checked.
        UpdateSuggestList()
    End Sub

    Private Sub ButtonRestore_Click(sender As Object, e As EventArgs) Handles ButtonRestore.Click
        Dim vCandidate As CRaceDriver = SelectedCandidate()
        If vCandidate Is Nothing Then Return
        vCandidate.RestoreSuggestCandidate()
        UpdateSuggestList()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click

        If NewFlg Then
            ' A separate CRaceDriver carries the event, class and typed number for the check, so
            ' mDriver is not touched until the check passes. Editing an existing driver skips this
            ' check.
            Dim vCheck As New CRaceDriver
            vCheck.EventID = mDriver.EventID
            vCheck.ClassID = mDriver.ClassID
            vCheck.TpNo = TextBoxTpNo.Text
            If Not vCheck.ChkTpNumUnused() Then
                MessageBox.Show("TP No " & vCheck.TpNo & " is already used in this class.", Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TextBoxTpNo.Focus()
                Return
            End If
        End If

        ' The fields are copied only after the check has passed or been skipped.
        mDriver.TpNo = TextBoxTpNo.Text
        mDriver.DriverName = TextBoxDriverName.Text
        mDriver.DriverSub = TextBoxDriverSub.Text
        mDriver.DriverTeam = TextBoxDriverTeam.Text
        DialogResult = DialogResult.OK

    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
