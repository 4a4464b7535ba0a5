''' <summary>
''' Lists the stored events. On OK, SelectedID holds the chosen event and CopyFlg tells whether it
''' is to be copied (the Copy button) instead of opened.
''' </summary>
Public Class DialogEventList

    Public SelectedID As Integer
    Public CopyFlg As Boolean

    Private Sub UpdateEventList()

        ListViewEvent.Items.Clear()
        Dim vTable As DataTable = FormMain.mDecoder.mDB_UI_ReadOnly.SelectEvents()
        For Each vRow As DataRow In vTable.Rows
            Dim vInfo As New EventInfoBasic
            vInfo.EventID = CInt(vRow.Item("id"))
            vInfo.EventName = vRow.Item("event_name").ToString
            Dim vDate As Date
            If TypeOf vRow.Item("first_date") Is Date Then
                vInfo.EventFirstDate = CDate(vRow.Item("first_date"))
            ElseIf Date.TryParse(vRow.Item("first_date").ToString, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, vDate) Then
                vInfo.EventFirstDate = vDate
            End If
            Dim vItem As New ListViewItem(vInfo.EventID.ToString)
            vItem.SubItems.Add(vInfo.EventFirstDate.ToString("yyyy/MM/dd"))
            vItem.SubItems.Add(vInfo.EventName)
            vItem.Tag = vInfo
            ListViewEvent.Items.Add(vItem)
        Next
        vTable.Dispose()
        If ListViewEvent.Items.Count > 0 Then
            ListViewEvent.Items(ListViewEvent.Items.Count - 1).Selected = True
        End If

    End Sub

    ''' <summary>Takes the selected event; False when nothing is selected.</summary>
    Private Function TakeSelection(pCopy As Boolean) As Boolean
        If ListViewEvent.SelectedItems.Count = 0 Then Return False
        SelectedID = CType(ListViewEvent.SelectedItems(0).Tag, EventInfoBasic).EventID
        CopyFlg = pCopy
        DialogResult = DialogResult.OK
        Return True
    End Function

    Private Sub DialogEventList_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The dialog is shown again and again; each time it lists the events as stored now.
        If Not Visible Then Return
        CopyFlg = False
        UpdateEventList()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click, ListViewEvent.DoubleClick
        TakeSelection(False)
    End Sub

    Private Sub ButtonCopy_Click(sender As Object, e As EventArgs) Handles ButtonCopy.Click
        TakeSelection(True)
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
