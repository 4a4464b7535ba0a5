' Class settings, driver lists, round grouping and the final heat printout of the event form all
' work on the event held in FormMain.mEvent. The print button resets the DriverList* paging
' fields, and PrintPage then reads and advances them across pages. Each grouping button asks for
' confirmation and may set a grid order on FormMain.mGrouping. It then runs that round's grouping,
' refreshes the round's grid, reloads the event and reports fallbacks through ShowGroupingResult.
' Class add, edit and delete change ClassList, then call UpdateClassInfo and UpdateClassComboBox
' so the controls show the list again.
Imports System.Data.SQLite
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.FileIO
Partial Public Class FormEvent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cancelling the copies dialog returns before any paging state or printer setting is touched.
    ''' </summary>
    Private Sub ButtonRACPrint_Click(sender As Object, e As EventArgs) Handles ButtonRACPrint.Click
        If DialogCopies.ShowDialog = DialogResult.Cancel Then Return
        Cursor.Current = Cursors.WaitCursor
        ' Every paging counter is reset here because PrintPage keeps them between its calls.
        ' Without this, a second print would resume at the heat, line and column where the last
        ' one stopped.
        DriverListLineNo = 0
        DriverListColNo = 0
        DriverListI = 0
        DriverListJ = 0
        DriverListK = 0
        ' Counts heat headings drawn, starting at 1. PrintPage adds one for each heading it draws.
        DriverListRaceNum = 1

        With PrintDocumentFinalGrouping
            .DocumentName = "Driver List Final"
            .PrinterSettings.Copies = DialogCopies.GetCopies
            .PrinterSettings.PrinterName = DialogCopies.GetPrinterName
            ' Print raises PrintPage once per page and returns only after the last page, so the
            ' steps below run after the whole document has been laid out.
            .Print()
        End With
        JsonFileFinalGrouping()
        Cursor.Current = Cursors.Default
        MsgBox("印刷完了")
    End Sub

    ''' <summary>
    ''' Lays out every final heat in run order into two columns of 54 body lines per page, resuming
    ''' at heat DriverListJ. A heat takes a heading line, one line per driver and one blank line. A
    ''' heat that doesn't fit in the rest of a column moves whole to the next column, and past the
    ''' second column to the next page. Leaving the loop without setting HasMorePages ends the print
    ''' job.
    ''' </summary>
    Private Sub PrintDocumentFinalGrouping_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocumentFinalGrouping.PrintPage
        ' Must run before anything is drawn, because every coordinate below is passed to the
        ' graphics object it configures.
        DialogCopies.SetPageUnits(e.Graphics)

        Dim mLeft As Single = e.MarginBounds.Left
        Dim mTop As Single = e.MarginBounds.Top
        Dim mRight As Single = e.MarginBounds.Right
        Dim mBottom As Single = e.MarginBounds.Bottom

        ' The Integer assignment rounds the margin top, so the header and body positions are whole
        ' units.
        Dim mWork As Integer = mTop

        'header
        e.Graphics.DrawString(FormMain.mEvent.EventName, PrtFontHeader, Brushes.Black, mLeft, mWork)
        e.Graphics.DrawString("Final Heat Arrangements", PrtFontTitle, Brushes.Black, mLeft, mWork + PrtFontHeader.Height)

        ' The rule line sits 3 units below the title, and the body starts 20 units below that
        ' rule.
        Dim mHeadBottom As Integer = mWork + PrtFontHeader.Height + PrtFontTitle.Height + 3
        e.Graphics.DrawLine(Pens.Black, mLeft, mHeadBottom, mRight, mHeadBottom)
        ' This rule sits one body line above the bottom margin. The footer text below is drawn at
        ' the margin itself, so it falls under the margin box.
        e.Graphics.DrawLine(Pens.Black, mLeft, mBottom - PrtFontBody.Height, mRight, mBottom - PrtFontBody.Height)

        'Footer
        e.Graphics.DrawString("Printed by " & FormMain.Text, PrtFontBody, Brushes.Black, mLeft, mBottom)
        e.Graphics.DrawString(Now.ToString, PrtFontBody, Brushes.Black, mLeft + 500, mBottom)

        Dim mStartY As Integer = mHeadBottom + 20
        Dim mStartX As Integer = mLeft
        ' Column n starts n × 350 units right of the left margin. Inside a column, car number,
        ' driver name and transponder start at offsets 20, 40 and 210.
        Const ColumnPitch As Integer = 350
        Const LinesPerColumn As Integer = 54
        Const ColumnsPerPage As Integer = 2

        Dim mTable As New DataTable
        ' The run sequence gives the order of final heats across all classes. Its index i is what
        ' DriverListJ saves between pages.
        Dim mRunSequence As List(Of CRunSeqItem) = FormMain.mEvent.GetRunSequence(CDecoder_Base.RoundCdType.rcFinal)

        ' On the first page DriverListJ is 0. On later pages it is the heat that didn't fit, so
        ' that heat is drawn first.
        For i As Integer = DriverListJ To mRunSequence.Count - 1

            FormMain.mEvent.FillEntriesByHeat(mTable, mRunSequence(i).ClassID, CDecoder_Base.RoundCdType.rcFinal, mRunSequence(i).HeatName)
            ' A non-zero row count counts as True. Heats with no entries draw nothing and use no
            ' lines.
            If mTable.Rows.Count Then

                ' If the previous heat filled the column, move to the next column. Past the second
                ' column, save this heat's index and ask for another page, which draws it from the
                ' top.
                If DriverListLineNo > LinesPerColumn - 1 Then
                    DriverListLineNo = 0
                    DriverListColNo += 1
                    If DriverListColNo > ColumnsPerPage - 1 Then
                        DriverListColNo = 0
                        DriverListJ = i
                        e.HasMorePages = True
                        Return
                    End If
                End If

                If DriverListLineNo + mTable.Rows.Count + 2 > LinesPerColumn Then
                    DriverListLineNo = 0
                    DriverListColNo += 1
                    If DriverListColNo > ColumnsPerPage - 1 Then
                        DriverListColNo = 0
                        DriverListJ = i
                        DriverListK = 0
                        e.HasMorePages = True
                        Return
                    End If
                End If

                ' The heading is drawn 8 units above its line's position and in a larger font.
                ' Each line's y value is mStartY plus the line number times the body font height.
                e.Graphics.DrawString(mRunSequence(i).ClassName & "   " & mRunSequence(i).HeatName, PrtFontHeader2, Brushes.Black, mStartX + DriverListColNo * ColumnPitch, mStartY + DriverListLineNo * PrtFontBody.Height - 8)
                DriverListLineNo += 1
                DriverListRaceNum += 1

                ' DriverListK is 0 whenever a heat starts, because it is reset after every heat
                ' and at every page break. Each heat is therefore drawn from its first row.
                For j As Integer = DriverListK To mTable.Rows.Count - 1
                    e.Graphics.DrawString(mTable.Rows(j)("final_car_no").ToString, PrtFontBody, Brushes.Black, mStartX + 20 + DriverListColNo * ColumnPitch, mStartY + DriverListLineNo * PrtFontBody.Height)
                    e.Graphics.DrawString(mTable.Rows(j)("driver_name").ToString, PrtFontBody, Brushes.Black, mStartX + 40 + DriverListColNo * ColumnPitch, mStartY + DriverListLineNo * PrtFontBody.Height)
                    e.Graphics.DrawString(mTable.Rows(j)("tp_no").ToString, PrtFontBody, Brushes.Black, mStartX + 210 + DriverListColNo * ColumnPitch, mStartY + DriverListLineNo * PrtFontBody.Height)
                    DriverListLineNo += 1
                Next
                DriverListK = 0
                ' This extra increment leaves the blank line that separates one heat from the next
                ' in the same column.
                DriverListLineNo += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' The order dialog always appears for CP. Cancelling it skips grouping entirely, even after
    ''' the confirmation. Only combo indexes 0 and 1 change the order; any other selection keeps
    ''' mGrouping's current CP order.
    ''' </summary>
    Private Sub ButtonCPGrouping_Click(sender As Object, e As EventArgs) Handles ButtonCPGrouping.Click

        If MsgBox("CPの組み分けをしますか？", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Return

        If DialogGroupingOrder.ShowDialog = DialogResult.OK Then

            ' Combo index 0 means input order and 1 means random order. Any other index leaves the
            ' setting unchanged.
            Select Case DialogGroupingOrder.ComboBoxOrder.SelectedIndex
                Case 0
                    ' The order must be set before GroupingCP runs, because that grouping reads
                    ' it.
                    FormMain.mGrouping.SetOrderType(CDecoder_Base.RoundCdType.rcCP, CRaceClass.GridOrder.Input)
                Case 1
                    FormMain.mGrouping.SetOrderType(CDecoder_Base.RoundCdType.rcCP, CRaceClass.GridOrder.Random)
            End Select

            Cursor.Current = Cursors.WaitCursor
            FormMain.mGrouping.GroupingCP()
            UpdateCPDriverList()
            Cursor.Current = Cursors.Default
            ' The event reloads after the CP grid refresh. The result message then reads
            ' mGrouping.Fallbacks, which GroupingCP has just filled.
            FormMain.mEvent.ReLoad()
            ShowGroupingResult("CP", "入力順で組み分けしました。")
        End If

    End Sub

    ''' <summary>
    ''' The order dialog appears only when CP has no races, so the QF grouping has no earlier round
    ''' to order from. Otherwise QF grouping runs with whatever order mGrouping already holds.
    ''' </summary>
    Private Sub ButtonQFGrouping_Click(sender As Object, e As EventArgs) Handles ButtonQFGrouping.Click

        If MsgBox("QFの組み分けをしますか？", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Return

        If FormMain.mEvent.CPRaceCount = 0 Then 'CPスキップの場合
            If DialogGroupingOrder.ShowDialog = DialogResult.OK Then
                Select Case DialogGroupingOrder.ComboBoxOrder.SelectedIndex
                    Case 0
                        FormMain.mGrouping.SetOrderType(CDecoder_Base.RoundCdType.rcQF, CRaceClass.GridOrder.Input)
                    Case 1
                        FormMain.mGrouping.SetOrderType(CDecoder_Base.RoundCdType.rcQF, CRaceClass.GridOrder.Random)
                End Select
            Else
                ' Cancelling the order dialog in the no-CP case aborts the QF grouping.
                Return
            End If
        End If

        Cursor.Current = Cursors.WaitCursor
        FormMain.mGrouping.GroupingQF()
        UpdateQFDriverList()
        Cursor.Current = Cursors.Default
        FormMain.mEvent.ReLoad()
        ShowGroupingResult("QF", "入力順で組み分けしました。")

    End Sub

    ''' <summary>
    ''' Same flow as QF, one round later. The order dialog appears only when QF has no races, and
    ''' cancelling it aborts.
    ''' </summary>
    Private Sub ButtonRACGrouping_Click(sender As Object, e As EventArgs) Handles ButtonRACGrouping.Click

        If MsgBox("Finalの組み分けをしますか？", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Return

        If FormMain.mEvent.QFRaceCount = 0 Then 'QFスキップの場合
            If DialogGroupingOrder.ShowDialog = DialogResult.OK Then

                Select Case DialogGroupingOrder.ComboBoxOrder.SelectedIndex
                    Case 0
                        FormMain.mGrouping.SetOrderType(CDecoder_Base.RoundCdType.rcFinal, CRaceClass.GridOrder.Input)
                    Case 1
                        FormMain.mGrouping.SetOrderType(CDecoder_Base.RoundCdType.rcFinal, CRaceClass.GridOrder.Random)
                End Select
            Else
                Return
            End If
        End If

        Cursor.Current = Cursors.WaitCursor
        FormMain.mGrouping.GroupingFinal()
        UpdateFinalDriverList()
        Cursor.Current = Cursors.Default
        FormMain.mEvent.ReLoad()
        ' The round name passed here is the Japanese word for final, and it appears inside the
        ' fallback message.
        ShowGroupingResult("決勝", "入力順で組み分けしました。")

    End Sub

    ''' <summary>
    ''' Reads mGrouping.Fallbacks after a grouping run. An empty array gives the plain completion
    ''' message. Otherwise, per the message text, it names the round and lists one class per line
    ''' whose grouping setting was an unsupported value. The text in pFallbackAction says what was
    ''' done instead, and the message shows a warning icon.
    ''' </summary>
    Private Sub ShowGroupingResult(pRoundName As String, pFallbackAction As String)
        Dim mFallbacks As String() = FormMain.mGrouping.Fallbacks
        If mFallbacks.Length = 0 Then
            MsgBox("組み分け完了")
        Else
            MsgBox("組み分け完了" & vbCrLf & vbCrLf &
                   "次のクラスは" & pRoundName & "の組み分け設定が未対応の値だった" &
                   "ため、" & vbCrLf & pFallbackAction & "クラス設定を確認してください。" & vbCrLf & vbCrLf &
                   String.Join(vbCrLf, mFallbacks), MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The dialog is prefilled with the selected class name. The file name the user picks is
    ''' imported into that class of the current event, and the driver grid is rebuilt from the
    ''' database afterwards.
    ''' </summary>
    Private Sub ButtonDriverImport_Click(sender As Object, e As EventArgs) Handles ButtonDriverImport.Click

        ' As Add, Edit and Delete: nothing to import into while the event has no class.
        If ComboBoxDriverClass.SelectedIndex = -1 Then Return
        'ダイアログボックス表示
        DialogDriverImp.TextBoxClassName.Text = ComboBoxDriverClass.SelectedItem.ToString()
        If DialogDriverImp.ShowDialog() <> DialogResult.OK Then Return

        Cursor.Current = Cursors.WaitCursor

        Dim mEventID As Integer = FormMain.mEvent.EventID
        ' The combo index is used directly as a ClassList index, so the driver class combo must
        ' list classes in ClassList order.
        Dim mClassID As Integer = FormMain.mEvent.ClassList(ComboBoxDriverClass.SelectedIndex).ID
        Dim mFileName As String = DialogDriverImp.TextBoxFileName.Text

        Dim driver As New CRaceDriver
        driver.DriverListImport(mEventID, mClassID, mFileName)
        UpdateDriverList()

        Cursor.Current = Cursors.Default

        MsgBox("インポート完了")

    End Sub

    ''' <summary>
    ''' The class is looked up by index and then found again by ID, which returns the same ClassList
    ''' entry. Update and the FindByID event reload run only on OK. On both OK and Cancel the
    ''' controls are refreshed and the previous selection is restored.
    ''' </summary>
    Private Sub ButtonClassEdit_Click(sender As Object, e As EventArgs) Handles ButtonClassEdit.Click

        Dim index As Integer = ComboBoxClass.SelectedIndex
        If index = -1 Then Return
        Dim mClassID As Integer = FormMain.mEvent.ClassList(ComboBoxClass.SelectedIndex).ID
        Dim mRaceClass As CRaceClass = FormMain.mEvent.ClassList.Find(Function(x As CRaceClass) x.ID = mClassID)
        DialogEventClass.InitInfo(mRaceClass)

        If DialogEventClass.ShowDialog = DialogResult.OK Then
            mRaceClass.Update()
            FormMain.mEvent.FindByID(FormMain.mEvent.EventID)
        End If
        UpdateClassInfo()
        UpdateClassComboBox()
        ComboBoxClass.SelectedIndex = index

    End Sub

    ''' <summary>
    ''' After a confirmed delete the class is removed from the database and from ClassList, and the
    ''' selection moves one up. Deleting index 0 sets −1, which leaves nothing selected, and
    ''' UpdateClassInfo returns early for that. On cancel, the same index is selected again.
    ''' </summary>
    Private Sub ButtonClassDelete_Click(sender As Object, e As EventArgs) Handles ButtonClassDelete.Click

        Dim index As Integer = ComboBoxClass.SelectedIndex
        If index = -1 Then Return
        Dim mClassID As Integer = FormMain.mEvent.ClassList(ComboBoxClass.SelectedIndex).ID
        Dim mRaceClass As CRaceClass = FormMain.mEvent.ClassList.Find(Function(x As CRaceClass) x.ID = mClassID)
        DialogEventClass.InitInfo(mRaceClass)

        If MessageBox.Show(mRaceClass.ClassName + "を削除しますか？", "", MessageBoxButtons.OKCancel) = DialogResult.OK Then
            mRaceClass.Delete()
            FormMain.mEvent.ClassList.Remove(mRaceClass)
            UpdateClassInfo()
            UpdateClassComboBox()
            ' Selecting the earlier index raises SelectedIndexChanged, which runs UpdateClassInfo
            ' against the shortened list.
            ComboBoxClass.SelectedIndex = index - 1
            FormMain.mEvent.FindByID(FormMain.mEvent.EventID)
        Else
            UpdateClassInfo()
            UpdateClassComboBox()
            ComboBoxClass.SelectedIndex = index
        End If

    End Sub

    Private Sub ComboBoxClass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxClass.SelectedIndexChanged
        UpdateClassInfo()
    End Sub

    ''' <summary>
    ''' Copies the selected class's CP, QF and final settings into the edit controls. Race modes are
    ''' stored 1-based, so mode 1 selects combo index 0. Race types and grid orders are matched by
    ''' item text, and a text not found gives −1, which clears the selection. Start types are used
    ''' as indexes directly.
    ''' </summary>
    Private Sub UpdateClassInfo()

        ' After a class is deleted the combo can still hold its old index, or none.
        If ComboBoxClass.SelectedIndex < 0 OrElse ComboBoxClass.SelectedIndex >= FormMain.mEvent.ClassList.Count Then Return
        Dim mCBClassID As Integer = FormMain.mEvent.ClassList(ComboBoxClass.SelectedIndex).ID
        Dim mRaceClass As CRaceClass
        With FormMain.mEvent
            ' Only the ClassList entry whose ID matches the selected class fills the controls; all
            ' other entries are passed over.
            For i As Integer = 0 To .ClassList.Count - 1
                mRaceClass = .ClassList(i)
                If mRaceClass.ID = mCBClassID Then
                    ComboBoxCPRaceMode.SelectedIndex = mRaceClass.CPRaceMode - 1
                    TextBoxCpRaceTime.Text = mRaceClass.CPRaceTime.ToString

                    Select Case mRaceClass.CPRaceType
                        Case CRaceClass.RaceType.BestLap
                            ' These label strings must match each combo's item text exactly, and
                            ' they differ between combos ("Cont.Best 3 Lap AV" versus "Cont. Best
                            ' 3 Lap AV"). A new item text needs a matching change here.
                            ComboBoxCPRaceType.SelectedIndex = ComboBoxCPRaceType.Items.IndexOf("Best Lap")
                        Case CRaceClass.RaceType.CBest3Lap
                            ComboBoxCPRaceType.SelectedIndex = ComboBoxCPRaceType.Items.IndexOf("C Best 3Lap")
                        Case CRaceClass.RaceType.LapAndTime
                            ComboBoxCPRaceType.SelectedIndex = ComboBoxCPRaceType.Items.IndexOf("Lap And Time")
                        Case CRaceClass.RaceType.GLap
                            ComboBoxCPRaceType.SelectedIndex = ComboBoxCPRaceType.Items.IndexOf("G LAP")
                        Case Else
                            ComboBoxCPRaceType.SelectedIndex = -1
                    End Select

                    ComboBoxCPStart.SelectedIndex = mRaceClass.CPStartType
                    TextBoxCPDrivers.Text = mRaceClass.CPHeatMaxSize.ToString

                    Select Case mRaceClass.QFGridOrder
                        Case CRaceClass.GridOrder.BestLap
                            ComboBoxCp2QFGridOrder.SelectedIndex = ComboBoxCp2QFGridOrder.Items.IndexOf("Best Lap")
                        Case CRaceClass.GridOrder.CBest3Lap
                            ComboBoxCp2QFGridOrder.SelectedIndex = ComboBoxCp2QFGridOrder.Items.IndexOf("Cont. Best 3 Lap AV")
                        Case CRaceClass.GridOrder.Untouched
                            ComboBoxCp2QFGridOrder.SelectedIndex = ComboBoxCp2QFGridOrder.Items.IndexOf("Same Order as CP")
                        Case Else
                            ComboBoxCp2QFGridOrder.SelectedIndex = -1
                    End Select

                    ComboBoxQFRaceMode.SelectedIndex = mRaceClass.QFRaceMode - 1
                    TextBoxQFRaceTime.Text = mRaceClass.QFRaceTime.ToString

                    Select Case mRaceClass.QFRaceType
                        Case CRaceClass.RaceType.BestLap
                            ComboBoxQFRaceType.SelectedIndex = ComboBoxQFRaceType.Items.IndexOf("Best Lap")
                        Case CRaceClass.RaceType.CBest3Lap
                            ComboBoxQFRaceType.SelectedIndex = ComboBoxQFRaceType.Items.IndexOf("Cont.Best 3 Lap AV")
                        Case CRaceClass.RaceType.GLap
                            ComboBoxQFRaceType.SelectedIndex = ComboBoxQFRaceType.Items.IndexOf("G LAP")
                        Case CRaceClass.RaceType.LapAndTime
                            ComboBoxQFRaceType.SelectedIndex = ComboBoxQFRaceType.Items.IndexOf("Laps and Time")
                        Case Else
                            ComboBoxQFRaceType.SelectedIndex = -1
                    End Select

                    ComboBoxQFStart.SelectedIndex = mRaceClass.QFStartType
                    TextBoxQFDrivers.Text = mRaceClass.QFHeatMaxSize.ToString

                    Select Case mRaceClass.FinalGridOrder
                        Case CRaceClass.GridOrder.BestLap
                            ComboBoxQF2FinalGridOrder.SelectedIndex = ComboBoxQF2FinalGridOrder.Items.IndexOf("Best Lap")
                            ' The point-number combo is cleared for non-point orders. For point
                            ' orders it selects QFPointNumber − 1, so point number 3 selects index
                            ' 2.
                            ComboBoxQf2FinalVPoint.SelectedIndex = -1
                        Case CRaceClass.GridOrder.CBest3Lap
                            ComboBoxQF2FinalGridOrder.SelectedIndex = ComboBoxQF2FinalGridOrder.Items.IndexOf("Cont. Best 3 Lap AV")
                            ComboBoxQf2FinalVPoint.SelectedIndex = -1
                        Case CRaceClass.GridOrder.GLap
                            ComboBoxQF2FinalGridOrder.SelectedIndex = ComboBoxQF2FinalGridOrder.Items.IndexOf("G LAP")
                            ComboBoxQf2FinalVPoint.SelectedIndex = -1
                        Case CRaceClass.GridOrder.LapAndTime
                            ComboBoxQF2FinalGridOrder.SelectedIndex = ComboBoxQF2FinalGridOrder.Items.IndexOf("Laps and Time")
                            ComboBoxQf2FinalVPoint.SelectedIndex = -1
                        Case CRaceClass.GridOrder.PointBestLap
                            ComboBoxQF2FinalGridOrder.SelectedIndex = ComboBoxQF2FinalGridOrder.Items.IndexOf("Point (Best Lap)")
                            ComboBoxQf2FinalVPoint.SelectedIndex = mRaceClass.QFPointNumber - 1
                        Case CRaceClass.GridOrder.PointGLap
                            ComboBoxQF2FinalGridOrder.SelectedIndex = ComboBoxQF2FinalGridOrder.Items.IndexOf("Point (G LAP)")
                            ComboBoxQf2FinalVPoint.SelectedIndex = mRaceClass.QFPointNumber - 1
                        Case CRaceClass.GridOrder.PointLapAndTime
                            ComboBoxQF2FinalGridOrder.SelectedIndex = ComboBoxQF2FinalGridOrder.Items.IndexOf("Point (Laps and Time)")
                            ComboBoxQf2FinalVPoint.SelectedIndex = mRaceClass.QFPointNumber - 1
                        Case Else
                            ComboBoxQF2FinalGridOrder.SelectedIndex = -1
                            ComboBoxQf2FinalVPoint.SelectedIndex = -1
                    End Select

                    ComboBoxFinalRaceMode.SelectedIndex = mRaceClass.FinalRaceMode - 1
                    TextBoxFinalRaceTimeA.Text = mRaceClass.FinalRaceTimeA.ToString
                    TextBoxFinalRaceTime.Text = mRaceClass.FinalRaceTime.ToString

                    Select Case mRaceClass.FinalRaceType
                        Case CRaceClass.RaceType.BestLap
                            ComboBoxFinalRaceType.SelectedIndex = ComboBoxFinalRaceType.Items.IndexOf("Best Lap")
                        Case CRaceClass.RaceType.CBest3Lap
                            ComboBoxFinalRaceType.SelectedIndex = ComboBoxFinalRaceType.Items.IndexOf("Cont. Best 3Lap")
                        Case CRaceClass.RaceType.LapAndTime
                            ComboBoxFinalRaceType.SelectedIndex = ComboBoxFinalRaceType.Items.IndexOf("Lap And Time")
                        Case Else
                            ComboBoxFinalRaceType.SelectedIndex = -1
                    End Select

                    ComboBoxFinalStart.SelectedIndex = mRaceClass.FinalStartType
                    TextBoxFinalDriversA.Text = mRaceClass.FinalHeatMaxSizeA.ToString
                    TextBoxFinalDrivers.Text = mRaceClass.FinalHeatMaxSize.ToString
                End If
                mRaceClass = Nothing
            Next

            ' The no-CP and no-QF notices show only when that round has zero races.
            If .CPRaceCount > 0 Then
                TextBoxNoCP.Visible = False
            Else
                TextBoxNoCP.Visible = True
            End If
            If .QFRaceCount > 0 Then
                TextBoxNoQF.Visible = False
            Else
                TextBoxNoQF.Visible = True
            End If
        End With

    End Sub

    ''' <summary>
    ''' Does nothing when no event is loaded (EventID 0). The new class is appended to ClassList and
    ''' given ID GetMaxClassID + 1, with that ID appended to its default name. For example, a
    ''' highest ID of 7 gives ID 8 and the name "&lt;default&gt; 8".
    ''' </summary>
    Private Sub ButtonClassAdd_Click(sender As Object, e As EventArgs) Handles ButtonClassAdd.Click

        If FormMain.mEvent.EventID = 0 Then Return
        Dim mOldnum As Integer = FormMain.mEvent.ClassList.Count
        Dim mNewRaceClass As New CRaceClass
        mNewRaceClass.EventId = FormMain.mEvent.EventID
        FormMain.mEvent.ClassList.Add(mNewRaceClass)
        ' List.Add appends at index Count, so this entry is the class just added, the same object
        ' as mNewRaceClass.
        Dim mRaceClass As CRaceClass = FormMain.mEvent.ClassList(mOldnum)
        mRaceClass.ID = FormMain.mEvent.GetMaxClassID + 1
        mRaceClass.ClassName = mRaceClass.ClassName + " " + mRaceClass.ID.ToString
        mRaceClass = Nothing
        DialogEventClass.InitInfo(mNewRaceClass)

        ' Only OK writes the class to the database and selects the last combo item, which is the
        ' new class. Cancel removes the entry at the index where it was appended.
        If DialogEventClass.ShowDialog = DialogResult.OK Then
            mNewRaceClass.Write()
            UpdateClassComboBox()
            ComboBoxClass.SelectedIndex = ComboBoxClass.Items.Count - 1
            FormMain.mEvent.FindByID(FormMain.mEvent.EventID)
        Else
            FormMain.mEvent.ClassList.RemoveAt(mOldnum)
        End If

    End Sub

    Private Sub ComboBoxDriverClass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxDriverClass.SelectedIndexChanged
        UpdateDriverList()
    End Sub

    ''' <summary>
    ''' Refreshes the event's driver table for the selected class and binds the grid to it. It hides
    ''' ID columns and every per-round order, heat and car-number column. The transponder column
    ''' width depends on the decoder type, and other decoder types keep the default width.
    ''' </summary>
    Public Sub UpdateDriverList()

        With ComboBoxDriverClass
            If .SelectedIndex = -1 Then Return
            Dim mClassID As Integer = FormMain.mEvent.ClassList(.SelectedIndex).ID
            FormMain.mEvent.UpdateDriverList(FormMain.mEvent.EventID, mClassID)
            With DataGridViewDriver
                .DataSource = FormMain.mEvent.DataTableDriverList
                .Columns("id").Visible = False
                .Columns("id").Width = 50
                .Columns("event_id").Visible = False
                .Columns("class_id").Visible = False
                Select Case FormMain.mDecoder.DecoderTypeCode
                    Case DecoderType.Mylaps
                        .Columns("tp_no").Width = 70
                    Case DecoderType.ICTag
                        .Columns("tp_no").Width = 90
                End Select
                .Columns("driver_name").Width = 200
                .Columns("driver_memo").Width = 200
                .Columns("driver_team").Width = 200
                .Columns("mail_add").Visible = False
                .Columns("cp_order").Visible = False
                .Columns("cp_heat").Visible = False
                .Columns("cp_car_no").Visible = False
                .Columns("qf_order").Visible = False
                .Columns("qf_heat").Visible = False
                .Columns("qf_car_no").Visible = False
                .Columns("final_order").Visible = False
                .Columns("final_heat").Visible = False
                .Columns("final_car_no").Visible = False
            End With

            ' Shows the count of rows in the bound table, not of visible grid rows.
            LabelDriverNum.Text = FormMain.mEvent.DataTableDriverList.Rows.Count.ToString + " Drivers"

        End With
    End Sub

    Private Sub ComboBoxCPClass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCPClass.SelectedIndexChanged
        UpdateCPDriverList()
    End Sub

    ''' <summary>
    ''' Binds the CP grid to the refreshed CP table for the selected class, showing heat and car
    ''' number. Turning off sorting on every column keeps rows in the table's order, so clicking a
    ''' header can't reorder them. The no-CP notice shows when CP has no races.
    ''' </summary>
    Private Sub UpdateCPDriverList()

        With ComboBoxCPClass
            If .SelectedIndex = -1 Then Return
            Dim mClassID As Integer = FormMain.mEvent.ClassList(.SelectedIndex).ID
            FormMain.mEvent.UpdateCPDriverList(FormMain.mEvent.EventID, mClassID)
            With DataGridViewCPDriver
                .DataSource = FormMain.mEvent.DataTableCPDriverList
                .Columns("id").Visible = False
                .Columns("event_id").Visible = False
                .Columns("class_id").Visible = False
                .Columns("cp_heat").Width = 70
                .Columns("cp_car_no").Width = 70
                Select Case FormMain.mDecoder.DecoderTypeCode
                    Case DecoderType.Mylaps
                        .Columns("tp_no").Width = 70
                    Case DecoderType.ICTag
                        .Columns("tp_no").Width = 90
                End Select
                .Columns("driver_name").Width = 200
                .Columns("driver_memo").Width = 200
                .Columns("driver_team").Width = 200
                For Each mColumn As DataGridViewColumn In .Columns
                    mColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End With

            If FormMain.mEvent.CPRaceCount > 0 Then
                TextBoxNoCPDriver.Visible = False
            Else
                TextBoxNoCPDriver.Visible = True
            End If

        End With

    End Sub

    Private Sub ComboBoxQFClass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxQFClass.SelectedIndexChanged
        UpdateQFDriverList()
    End Sub

    ''' <summary>
    ''' Same as the CP grid, but for the QF table, with QF heat and car-number columns and the no-QF
    ''' notice.
    ''' </summary>
    Private Sub UpdateQFDriverList()

        With ComboBoxQFClass
            If .SelectedIndex = -1 Then Return
            Dim mClassID As Integer = FormMain.mEvent.ClassList(.SelectedIndex).ID
            FormMain.mEvent.UpdateQFDriverList(FormMain.mEvent.EventID, mClassID)
            With DataGridViewQFDriver
                .DataSource = FormMain.mEvent.DataTableQFDriverList
                .Columns("id").Visible = False
                .Columns("event_id").Visible = False
                .Columns("class_id").Visible = False
                .Columns("qf_heat").Width = 70
                .Columns("qf_car_no").Width = 70
                Select Case FormMain.mDecoder.DecoderTypeCode
                    Case DecoderType.Mylaps
                        .Columns("tp_no").Width = 70
                    Case DecoderType.ICTag
                        .Columns("tp_no").Width = 90
                End Select
                .Columns("driver_name").Width = 200
                .Columns("driver_memo").Width = 200
                .Columns("driver_team").Width = 200
                For Each mColumn As DataGridViewColumn In .Columns
                    mColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End With

            If FormMain.mEvent.QFRaceCount > 0 Then
                TextBoxNoQFDriver.Visible = False
            Else
                TextBoxNoQFDriver.Visible = True
            End If
        End With

    End Sub

    ''' <summary>
    ''' Refreshes the final-round grid whenever the final class selection changes, like the CP and
    ''' QF handlers do.
    ''' </summary>
    Private Sub ComboBoxFinalClass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxFinalClass.SelectedIndexChanged
        UpdateFinalDriverList()
    End Sub

End Class
