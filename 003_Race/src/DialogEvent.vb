''' <summary>
''' Edits the event given to InitInfo: name, first day, days and the CP, QF and Final race counts.
''' The values are written back to that event on OK only. The combos hold the items of
''' FormEvent's event tab with the same index offsets.
''' </summary>
Public Class DialogEvent

    Private mEvent As CEvent

    Public Sub InitInfo(pEvent As CEvent)
        mEvent = pEvent
        TextBoxEventName.Text = pEvent.EventName
        DateTimePickerFirstDay.Value = pEvent.Firstdate
        ComboBoxEventDates.SelectedIndex = pEvent.EventDates - 1
        ComboBoxCPRaceCount.SelectedIndex = pEvent.CPRaceCount
        ComboBoxQFRaceCount.SelectedIndex = pEvent.QFRaceCount
        ComboBoxFinalRaceCount.SelectedIndex = pEvent.FinalRaceCount - 1
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        mEvent.EventName = TextBoxEventName.Text
        mEvent.Firstdate = DateTimePickerFirstDay.Value.Date
        mEvent.EventDates = ComboBoxEventDates.SelectedIndex + 1
        mEvent.CPRaceCount = ComboBoxCPRaceCount.SelectedIndex
        mEvent.QFRaceCount = ComboBoxQFRaceCount.SelectedIndex
        mEvent.FinalRaceCount = ComboBoxFinalRaceCount.SelectedIndex + 1
        DialogResult = DialogResult.OK
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
