' Handles the event-select button. It loads the event chosen in the list dialog into the shared
' FormMain.mEvent and refreshes the display. When the list dialog sets its copy flag, the loaded
' event is copied and the copy is opened for editing; it is then written or deleted depending on
' the edit dialog's result.
Option Strict Off

Imports System.Data.SQLite

Partial Public Class FormEvent
    Inherits System.Windows.Forms.Form

    '*************************************************************************
    '
    '   開催情報選択ボタン処理
    '
    ' 　             In : sender As System.Object
    '                   e As System.EventArgs
    '               Out: None
    '             Retun: None
    '*************************************************************************
    Private Sub ButtonEventSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEventSelect.Click
        'イベントセットアップ
        If DialogEventList.ShowDialog = Windows.Forms.DialogResult.OK Then
            FormMain.mEvent.FindByID(DialogEventList.SelectedID)
            If DialogEventList.CopyFlg = True Then

                ' Called after FindByID, so it works on the event just selected.
                FormMain.mEvent.Copy()
                DialogEvent.InitInfo(FormMain.mEvent)
                If DialogEvent.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    UpdateEventDisp()
                    Call FormMain.mEvent.Write()
                    UpdateEventDisp()

                Else
                    ' On cancel, the copy is deleted and the first-day text and final race count
                    ' are reset to blank and the first entry.
                    FormMain.mEvent.Delete()
                    UpdateEventDisp()
                    TextBoxFirstDay.Text = ""
                    ComboBoxFinalRaceCount.SelectedIndex = 0
                End If
            Else
                ' A plain selection only refreshes the display and writes nothing.
                UpdateEventDisp()
            End If
        End If
    End Sub
End Class
