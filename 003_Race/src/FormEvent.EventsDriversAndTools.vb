' Event set-up screen: creating, editing and deleting the current event, adding, editing and
' deleting drivers per class, and opening the heat, order, schedule and result tools. Every
' handler works on FormMain.mEvent, the event currently loaded, and an EventID of 0 there is
' treated as no event. Each class combo box's SelectedIndex is used directly as an index into
' FormMain.mEvent.ClassList, so the combo items must stay in ClassList order. After a dialog
' returns OK, the handlers save through the event or driver object and then refresh the affected
' grid.
Option Explicit On
Option Strict On

Partial Public Class FormEvent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the final-round grid for the class chosen in ComboBoxFinalClass. It asks the event to
    ''' rebuild DataTableFinalDriverList, then binds it and hides the key columns.
    ''' </summary>
    Private Sub UpdateFinalDriverList()

        With ComboBoxFinalClass
            If .SelectedIndex = -1 Then Exit Sub

            Dim clsId As Integer = FormMain.mEvent.ClassList(.SelectedIndex).ID

            FormMain.mEvent.UpdateFinalDriverList(FormMain.mEvent.EventID, clsId)

            With DataGridViewFinalDriver
                .DataSource = FormMain.mEvent.DataTableFinalDriverList
                .Columns("id").Visible = False
                .Columns("event_id").Visible = False
                .Columns("class_id").Visible = False
                .Columns("final_heat").Width = 70
                .Columns("final_car_no").Width = 70
                ' The transponder column is wider for ICTag decoders than for Mylaps. Any other
                ' decoder type keeps the default width.
                Select Case FormMain.mDecoder.DecoderTypeCode
                    Case DecoderType.Mylaps
                        .Columns("tp_no").Width = 70
                    Case DecoderType.ICTag
                        .Columns("tp_no").Width = 90
                End Select
                .Columns("driver_name").Width = 200
                .Columns("driver_memo").Width = 200
                .Columns("driver_team").Width = 200
                ' Sorting is switched off so the grid keeps the row order of the bound table.
                For Each col As DataGridViewColumn In .Columns
                    col.SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End With

        End With

    End Sub

    ''' <summary>
    ''' Also bound to double-clicking a driver cell. The first selected row's hidden "id" cell gives
    ''' the driver key that is reloaded from storage.
    ''' </summary>
    Private Sub ButtonDriverEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDriverEdit.Click, DataGridViewDriver.CellDoubleClick

        With ComboBoxDriverClass
            If .SelectedIndex = -1 Then Exit Sub
            If DataGridViewDriver.SelectedRows.Count = 0 Then Exit Sub

            Dim drv As New CRaceDriver
            Dim drvid As Integer = CInt(DataGridViewDriver.SelectedRows(0).Cells("id").Value)

            drv.Load(drvid)

            ' NewFlg False puts the dialog in edit mode. Update is called on the same object that
            ' was passed to InitInfo, and only after OK.
            DialogEventDriver.NewFlg = False
            DialogEventDriver.InitInfo(drv)
            DialogEventDriver.TextBoxClassName.Text = CStr(.SelectedItem)
            If DialogEventDriver.ShowDialog() = Windows.Forms.DialogResult.OK Then
                drv.Update()
                UpdateDriverList()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Creates a driver for the current event and the selected class with empty text fields. Write
    ''' inserts it only if the dialog returns OK, so Cancel stores nothing.
    ''' </summary>
    Private Sub ButtonDriverAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDriverAdd.Click

        With ComboBoxDriverClass

            If .SelectedIndex = -1 Then Exit Sub

            Dim drv As New CRaceDriver
            drv.EventID = FormMain.mEvent.EventID
            drv.ClassID = FormMain.mEvent.ClassList(.SelectedIndex).ID
            drv.TpNo = ""
            drv.DriverName = ""
            drv.DriverSub = ""
            drv.DriverTeam = ""

            DialogEventDriver.NewFlg = True
            DialogEventDriver.InitInfo(drv)
            DialogEventDriver.TextBoxClassName.Text = CStr(.SelectedItem)
            If DialogEventDriver.ShowDialog() = Windows.Forms.DialogResult.OK Then
                drv.Write()
                UpdateDriverList()
            End If
        End With

    End Sub

    Private Sub ButtonDriverDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDriverDelete.Click

        If ComboBoxDriverClass.SelectedIndex = -1 Then Exit Sub
        If DataGridViewDriver.SelectedRows.Count = 0 Then Exit Sub

        Dim drv As New CRaceDriver
        Dim drvid As Integer = CInt(DataGridViewDriver.SelectedRows(0).Cells("id").Value)

        drv.Load(drvid)

        ' Asks for confirmation, naming the driver, before deleting the record and refreshing the
        ' list.
        If MessageBox.Show(drv.DriverName & "を削除しますか？", "", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
            drv.Delete()
            UpdateDriverList()
        End If

    End Sub

    Private Sub ButtonEventEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonEventEdit.Click

        ' Does nothing when no event is loaded.
        If FormMain.mEvent.EventID = 0 Then Return

        DialogEvent.InitInfo(FormMain.mEvent)
        If DialogEvent.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
        ' The display is refreshed before the changes are written back with Update.
        UpdateEventDisp()
        FormMain.mEvent.Update()
    End Sub

    Private Sub ButtonEventAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonEventAdd.Click
        Dim event_ As New CEvent
        event_.EventName = "Event Name"
        ' The new event gets its ID before the dialog opens.
        event_.EventID = event_.GetNewEventId()
        DialogEvent.InitInfo(event_)
        If DialogEvent.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return

        ' イベントを登録する
        FormMain.mEvent = event_
        UpdateEventDisp()
        FormMain.mEvent.Write()
    End Sub

    Private Sub ButtonEventDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonEventDelete.Click

        If FormMain.mEvent.EventID = 0 Then Return
        If MessageBox.Show("イベントを削除しますか？", "", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
            FormMain.mEvent.Delete()
            UpdateEventDisp()
            ' After deletion, the first-day text and the final race count are reset to blank and
            ' the first item.
            TextBoxFirstDay.Text = ""
            ComboBoxFinalRaceCount.SelectedIndex = 0
        End If

    End Sub

    Private Sub FormEvent_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        TextBoxEventName.Focus()
        TextBoxNoQF.BringToFront()
        TextBoxNoCP.BringToFront()

    End Sub


    ''' <summary>
    ''' Tabs 2 to 5 reload their grids each time they are selected, so changes made on other tabs
    ''' show up and the hidden columns stay hidden (a grid filled on a hidden tab makes its columns
    ''' anew when first shown). Tabs 0 and 1 need no refresh.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        With TabControl1
            Select Case .SelectedIndex
                Case 0
                Case 1
                Case 2
                    UpdateDriverList()
                Case 3
                    UpdateCPDriverList()
                Case 4
                    UpdateQFDriverList()
                Case 5
                    UpdateFinalDriverList()
            End Select
        End With

    End Sub

    Private Sub ButtonHeatEditFinal_Click(sender As System.Object, e As System.EventArgs) Handles ButtonHeatEditFinal.Click

        ' FormHeatEdit reads these fields when it is shown, so they must be set before ShowDialog.
        ' ClassID is -1 if no class is selected.
        FormHeatEdit.EventID = FormMain.mEvent.EventID
        FormHeatEdit.ClassID = GetSelectedClassID(ComboBoxFinalClass)
        FormHeatEdit.RoundType = CDecoder_Base.RoundCdType.rcFinal

        If FormHeatEdit.ShowDialog() = Windows.Forms.DialogResult.OK Then
            UpdateFinalDriverList()
            ' Reloads the current event by its own ID, because the heat edit has changed its
            ' stored heat counts.
            FormMain.mEvent.FindByID(FormMain.mEvent.EventID)
        End If

    End Sub

    Private Sub ButtonHeatEditQF_Click(sender As Object, e As EventArgs) Handles ButtonHeatEditQF.Click

        FormHeatEdit.EventID = FormMain.mEvent.EventID
        FormHeatEdit.ClassID = GetSelectedClassID(ComboBoxQFClass)
        FormHeatEdit.RoundType = CDecoder_Base.RoundCdType.rcQF

        If FormHeatEdit.ShowDialog() = Windows.Forms.DialogResult.OK Then
            UpdateQFDriverList()
            FormMain.mEvent.FindByID(FormMain.mEvent.EventID)
        End If

    End Sub

    Private Sub ButtonFinalOrder_Click(sender As Object, e As EventArgs) Handles ButtonFinalOrder.Click

        ' The layout is saved only when the dialog returns OK.
        DialogFinalOrder.SetItems(FormMain.mEvent.GetFinalOrderLayout())
        If DialogFinalOrder.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        FormMain.mEvent.SaveFinalOrder(DialogFinalOrder.GetLayout())

    End Sub

    Private Sub ButtonSchedule_Click(sender As Object, e As EventArgs) Handles ButtonSchedule.Click

        If FormMain.mEvent.EventID = 0 Then
            MsgBox("イベントを選択してください。")
            Return
        End If

        FormSchedule.ShowDialog()
    End Sub

    Private Sub ButtonClassOrder_Click(sender As Object, e As EventArgs) Handles ButtonClassOrder.Click

        DialogClassOrder.SetClasses(FormMain.mEvent.ClassList)
        If DialogClassOrder.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        ' ReLoad re-reads ClassList in the new order before the combo boxes are rebuilt, which
        ' keeps combo indexes and ClassList indexes aligned.
        FormMain.mEvent.UpdateClassOrder(DialogClassOrder.GetOrderedClassIds())
        FormMain.mEvent.ReLoad()

        UpdateClassComboBox()
        UpdateQFDriverList()
    End Sub

    Private Sub ButtonHeatEditCP_Click(sender As System.Object, e As System.EventArgs) Handles ButtonHeatEditCP.Click

        FormHeatEdit.EventID = FormMain.mEvent.EventID
        FormHeatEdit.ClassID = GetSelectedClassID(ComboBoxCPClass)
        FormHeatEdit.RoundType = CDecoder_Base.RoundCdType.rcCP

        If FormHeatEdit.ShowDialog() = Windows.Forms.DialogResult.OK Then
            UpdateCPDriverList()
            FormMain.mEvent.FindByID(FormMain.mEvent.EventID)
        End If
    End Sub

    ''' <summary>
    ''' Maps a class combo's selection to the class ID through ClassList, returning -1 when nothing
    ''' is selected.
    ''' </summary>
    Private Function GetSelectedClassID(pClassCombo As ComboBox) As Integer

        With pClassCombo

            If .SelectedIndex = -1 Then
                Return -1
            End If

            Return FormMain.mEvent.ClassList(.SelectedIndex).ID

        End With

    End Function


    Private Sub ButtonResultSend_Click(sender As Object, e As EventArgs) Handles ButtonResultSend.Click

        Dim lr As New CLiveRace

        ' The event ID is sent as a four-digit string, for example 7 becomes "0007". Old results
        ' are cleared, event and class info exported, and then results sent, in that order.
        lr.ClearResult(FormMain.mEvent.EventID.ToString("0000"))
        FormMain.ExportEventInfo()
        FormMain.ExportClassInfo()
        lr.SendRaceResult(FormMain.mEvent.EventID.ToString("0000"))

    End Sub

    Private Sub ButtonResultDelete_Click(sender As Object, e As EventArgs) Handles ButtonResultDelete.Click

        Dim lr As New CLiveRace

        lr.DeleteResult(FormMain.mEvent.EventID.ToString("0000"))

    End Sub

    Private Sub ButtonEntryOpen_Click(sender As Object, e As EventArgs) Handles ButtonEntryOpen.Click

        Dim event_ As New CNetEntryEventInfo

        event_.sId = "aaa"
        event_.eventId = 1
        event_.eventName = "test event name"
        event_.firstDate = DateTime.Parse("2017/04/07")
        event_.eventDates = 1


        NetEntry.UploadEventInfo(event_)

    End Sub

    Private Sub ButtonEntryClose_Click(sender As Object, e As EventArgs) Handles ButtonEntryClose.Click

    End Sub

    Private Sub ButtonEntryDownLoad_Click(sender As Object, e As EventArgs) Handles ButtonEntryDownLoad.Click

    End Sub

    Private Sub ButtonQFReGrouping_Click(sender As Object, e As EventArgs) Handles ButtonQFReGrouping.Click

        Dim result As Integer

        result = MsgBox("ここまでの予選結果で予選を再組み分けしますか？", MsgBoxStyle.YesNo)

        If result = vbYes Then
            ' Regrouping runs under a wait cursor. The grid is refreshed and the event master
            ' reloaded afterwards so both reflect the new groups.
            Cursor.Current = Cursors.WaitCursor
            FormMain.mGrouping.GroupingQFRe()
            UpdateQFDriverList()
            Cursor.Current = Cursors.Default

            ' マスタを再ロード
            FormMain.mEvent.ReLoad()
            ShowGroupingResult("決勝", "組み分け順を変更していません。")
        End If

    End Sub

End Class
