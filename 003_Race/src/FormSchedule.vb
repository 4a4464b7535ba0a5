' Lets the user build, edit, save, export and print a time schedule for the current event, held in
' a CSchedule built from FormMain.mEvent. On Shown it loads the saved schedule or offers to
' generate one. Each edit handler changes Schedule, sets Dirty when something changed, then calls
' RefreshGrid, which rebuilds the grid from Schedule.Rows and restores the selection and scroll
' position. Dirty is cleared only by SaveSchedule, and FormClosing asks before discarding changes
' unless the dialog result is OK. Export and both print paths save first; printing walks through
' rows using PrintIndex, which carries over between PrintPage calls.
Imports System.IO

''' <summary>
''' 進行管理：タイムスケジュール設定フォーム
''' </summary>
Public Class FormSchedule
    ''' <summary>
    ''' Created in Shown and Nothing until then; NumericUpDownInterchange_ValueChanged relies on
    ''' that to ignore changes made while the form initialises.
    ''' </summary>
    Private Schedule As CSchedule

    'グリッド列インデックス
    Const ColStart As Integer = 0
    Const ColEnd As Integer = 1
    Const ColName As Integer = 2
    Const ColMin As Integer = 3

    'プリント文字フォント
    Private ReadOnly PrtFontTitle As New Font("Arial", 18)
    Private ReadOnly PrtFontHeader As New Font("Arial", 10)
    Private ReadOnly PrtFontBody As New Font("Arial", 10)
    Private ReadOnly PrtFontSimple As New Font("Arial", 14)

    ''' <summary>
    ''' Position of the next row or line to print; it must be reset to 0 before each Print because
    ''' PrintPage resumes from it on every page.
    ''' </summary>
    Private PrintIndex As Integer
    ''' <summary>
    ''' Filled from Schedule.SimpleLines just before simple printing and read page by page by its
    ''' PrintPage handler.
    ''' </summary>
    Private SimplePrintLines As New List(Of String)

    '刻印時刻を強調表示する太字フォント
    Private GridBoldFont As Font

    '未保存の変更があるか
    Private Dirty As Boolean

    ''' <summary>
    ''' フォームを開く。読込・自動生成を行う
    ''' </summary>
    Private Sub FormSchedule_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Columns must exist before RefreshGrid adds rows.
        SetupGrid()

        ' Loading comes first: GenerateSchedule and the interchange value below both work on this
        ' object.
        Schedule = New CSchedule(FormMain.mEvent)

        Dim GeneratedNow As Boolean = False
        ' When Load fails the user may decline, leaving an empty schedule that they can still
        ' generate later with the button.
        If Not Schedule.Load() Then
            '保存されたスケジュールがない
            If MsgBox("保存されたスケジュールがありません。イベント定義から自動生成しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ' GeneratedNow stays False if the user cancels the lap-time prompt, so nothing is
                ' marked as changed.
                GeneratedNow = GenerateSchedule()
            End If
        ElseIf Schedule.SavedFingerprint <> "" AndAlso Schedule.SavedFingerprint <> Schedule.EventFingerprint() Then
            '保存時とイベント定義(ラウンド数・ヒート数・クラス順)が異なっている
            If MsgBox("イベント定義(ラウンド数・ヒート数・クラス順)がスケジュール保存時から変更されています。" & vbCrLf &
                      "スケジュールを自動生成し直しますか？(現在のスケジュールは破棄されます)", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ' An empty saved fingerprint skips this comparison entirely, so such a schedule is
                ' kept without asking.
                GeneratedNow = GenerateSchedule()
            End If
        End If

        '入れ替え時間をUI上限下限に制約する
        Dim Min As Integer = Schedule.InterchangeMin
        ' Assigning an out-of-range Value to a NumericUpDown throws, so the saved value is clamped
        ' first; for example, 30 with a Maximum of 20 shows 20.
        If Min < NumericUpDownInterchange.Minimum Then Min = NumericUpDownInterchange.Minimum
        If Min > NumericUpDownInterchange.Maximum Then Min = NumericUpDownInterchange.Maximum
        ' Setting Value raises ValueChanged, which copies the clamped value into Schedule and may
        ' set Dirty; the assignment at the end of this method then overrides that.
        NumericUpDownInterchange.Value = Min

        RefreshGrid()

        ' Loading alone is not a change, but a schedule generated here has not been saved yet.
        Dirty = GeneratedNow
    End Sub

    ''' <summary>
    ''' グリッドの初期設定
    ''' </summary>
    Private Sub SetupGrid()
        ' Makes repeated calls harmless by not adding a second set of columns.
        If DataGridViewSchedule.Columns.Count > 0 Then Return

        With DataGridViewSchedule
            .Columns.Add("colStart", "開始")     'ColStart
            .Columns.Add("colEnd", "終了")       'ColEnd
            .Columns.Add("colName", "名称")      'ColName
            .Columns.Add("colMin", "分")         'ColMin

            .Columns(ColStart).Width = 60
            .Columns(ColEnd).Width = 60
            .Columns(ColName).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns(ColMin).Width = 45
        End With

        'このフォントを開く間保持する
        GridBoldFont = New Font(DataGridViewSchedule.Font, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' スケジュールを自動生成する
    ''' </summary>
    ''' <returns>生成した時 true</returns>
    Private Function GenerateSchedule() As Boolean
        ' Used as the per-heat time only for lap-mode classes; 10 is passed unchanged when no
        ' class uses lap mode.
        Dim LapModeMin As Integer = 10
        If HasLapModeClass() Then
            Dim ValueString As String = InputBox("周回モードのクラスがあります。1ヒートの目安時間(分)を入力してください。", "タイムスケジュール", "10")
            ' Cancelling the InputBox returns an empty string, which leaves the current schedule
            ' untouched.
            If ValueString = "" Then Return False

            ' A value such as "0", "-5" or "abc" is rejected, and the existing schedule is kept.
            If Integer.TryParse(ValueString, LapModeMin) = False OrElse LapModeMin <= 0 Then
                MsgBox("目安時間は正の整数(分)で入力してください。")
                Return False
            End If
        End If

        With Schedule
            ' The interchange time shown on screen is copied in before generation so that Generate
            ' works with it.
            .InterchangeMin = NumericUpDownInterchange.Value
            .Generate(LapModeMin)
        End With
        Dirty = True
        Return True
    End Function

    ''' <summary>
    ''' 周回モードのクラス(CP、QF、決勝のいずれか)があるか
    ''' </summary>
    Private Function HasLapModeClass() As Boolean
        For Each rc In FormMain.mEvent.ClassList
            ' Each class is checked across all three race stages; a single LAP stage anywhere is
            ' enough to require the lap-time prompt.
            If rc.CPRaceMode = CDecoder_Base.RaceModeType.LAP OrElse rc.QFRaceMode = CDecoder_Base.RaceModeType.LAP OrElse rc.FinalRaceMode = CDecoder_Base.RaceModeType.LAP Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' グリッドを内部データから作り直す。deleteの後追いの場合などClearSelectionへの保険つき
    ''' </summary>
    Private Sub RefreshGrid()
        ' Selection and scroll position are captured before Rows.Clear wipes them, so they can be
        ' restored afterwards.
        Dim RowIndex As Integer = SelectedIndex()
        Dim FirstRow As Integer = DataGridViewSchedule.FirstDisplayedScrollingRowIndex
        ' Recalc runs before the rows are read, so the times shown come from the current row list
        ' and interchange setting.
        Schedule.Recalc()

        DataGridViewSchedule.Rows.Clear()

        For Each r In Schedule.Rows
            'グリッドは複数ラインの改行が見づらい & CR単体は伸ばし線の表示制約が上手くいかない ので半角スペースで区切ることとする
            Dim Index As Integer = DataGridViewSchedule.Rows.Add(CSchedule.FormatTimeMin(r.StartMin), CSchedule.FormatTimeMin(r.EndMin), r.DispName, r.DurationMin.ToString)
            With DataGridViewSchedule.Rows(Index)
                ' A row with its own StartTimeStr is an anchored start time, and it is shown in
                ' bold to set it apart from times carried over from the previous row.
                If r.StartTimeStr <> "" Then .Cells(ColStart).Style.Font = GridBoldFont
                ' Only free rows that take time are highlighted; a zero-length free row keeps the
                ' normal colour.
                If r.RowType = CScheduleRow.CRowType.FREE AndAlso r.StartMin <> r.EndMin Then
                    .DefaultCellStyle.BackColor = Color.PaleGoldenrod
                End If
                ' Set after the free-row colour, so a day-start row is always cyan even if it is
                ' also a free row.
                If r.DayStart Then
                    .DefaultCellStyle.BackColor = Color.LightCyan
                End If
            End With
        Next

        ' The saved index is clamped to the new row count; for example, after deleting the last of
        ' 5 rows, index 4 becomes 3.
        If Schedule.Rows.Count > 0 Then
            '(カーソル相当で)選択
            If RowIndex < 0 Then RowIndex = 0
            If RowIndex > Schedule.Rows.Count - 1 Then RowIndex = Schedule.Rows.Count - 1
            DataGridViewSchedule.ClearSelection()
            DataGridViewSchedule.Rows(RowIndex).Selected = True
            ' The scroll position is restored only if that row still exists, since an out-of-range
            ' value would throw.
            If FirstRow >= 0 AndAlso FirstRow < DataGridViewSchedule.Rows.Count Then DataGridViewSchedule.FirstDisplayedScrollingRowIndex = FirstRow
        End If
    End Sub

    ''' <summary>
    ''' 現在選択されている行インデックスを返す
    ''' </summary>
    Private Function SelectedIndex() As Integer
        ' Returns the first selected row, falls back to the current cell's row, and returns -1
        ' when neither exists, which callers treat as "no selection".
        If DataGridViewSchedule.SelectedRows.Count > 0 Then Return DataGridViewSchedule.SelectedRows(0).Index
        'Cellのクリック移動時などSelectedRowsを経由すると漏れる
        If DataGridViewSchedule.CurrentRow IsNot Nothing Then Return DataGridViewSchedule.CurrentRow.Index
        Return -1
    End Function

    ''' <summary>
    ''' グリッドの編集完了処理(セルの値からデータを反映)
    ''' </summary>
    Private Sub DataGridViewSchedule_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewSchedule.CellEndEdit
        ' Writes the edited cell back into Schedule.Rows, whose order matches the grid rows. The
        ' grid is rebuilt through BeginInvoke so that this happens after the grid has finished its
        ' own end-edit processing, not while it is still inside it.
        If e.RowIndex < 0 OrElse e.RowIndex >= Schedule.Rows.Count Then Return

        Dim Target As CScheduleRow = Schedule.Rows(e.RowIndex)

        Dim s As String = ""
        ' A cell cleared by the user holds Nothing, which is treated as an empty string.
        If DataGridViewSchedule.Rows(e.RowIndex).Cells(e.ColumnIndex).Value IsNot Nothing Then s = DataGridViewSchedule.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Trim

        Select Case e.ColumnIndex
            Case ColStart   '開始時刻設定
                ' Clearing the start cell removes the anchor, so the row's start time is worked
                ' out from the rows before it again.
                If s = "" Then
                    '空にするとアンカー解除(前の行からの積算)
                    If Target.StartTimeStr <> "" Then
                        Target.StartTimeStr = ""
                        Dirty = True
                    End If
                Else
                    ' A negative result marks input that could not be parsed; the row keeps its
                    ' old value and the refresh puts the old text back in the cell.
                    Dim Min As Integer = CSchedule.ParseTimeMin(s)
                    If Min < 0 Then
                        MsgBox("開始時刻は H:mm 形式で入力してください。(例 9:00)" & vbCrLf & "空にするとアンカー解除(前の行からの積算)になります。")
                    ElseIf Target.StartTimeStr <> CSchedule.FormatTimeMin(Min) Then
                        Target.StartTimeStr = CSchedule.FormatTimeMin(Min)
                        Dirty = True
                    End If
                End If

            Case ColEnd   '期間から時間を調整
                Dim Min As Integer = CSchedule.ParseTimeMin(s)
                If Min < 0 Then
                    MsgBox("終了時刻は H:mm 形式で入力してください。(例 10:20)")
                Else
                    ' The end time is stored as a duration, not as a time; for example, start 540
                    ' and end 620 give a duration of 80.
                    Dim Dur As Integer = Min - Target.StartMin
                    If Dur < 0 Then
                        MsgBox("終了時刻は開始時刻以降にしてください。")
                    ElseIf Target.DurationMin <> Dur Then
                        Target.DurationMin = Dur
                        Dirty = True
                    End If
                End If

            Case ColName
                If Target.DispName <> s Then
                    Target.DispName = s
                    Dirty = True
                End If

            Case ColMin '時間数設定
                Dim Min As Integer
                ' Zero is allowed, so a row can take no time.
                If Not Integer.TryParse(s, Min) OrElse Min < 0 Then
                    MsgBox("時間は0以上の整数(分)で入力してください。")
                ElseIf Target.DurationMin <> Min Then
                    Target.DurationMin = Min
                    Dirty = True
                End If
        End Select

        '結果反映の為リフレッシュ
        BeginInvoke(New MethodInvoker(AddressOf RefreshGrid))
    End Sub

    ''' <summary>
    ''' 入れ替え時間が手入力変更された事をデータに反映
    ''' </summary>
    Private Sub NumericUpDownInterchange_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownInterchange.ValueChanged
        ' ValueChanged can fire while the form is still being set up, before Schedule is created.
        If Schedule Is Nothing Then Return '初期設定時

        ' Dirty is set only when the value really differs from the stored one.
        If Schedule.InterchangeMin <> NumericUpDownInterchange.Value Then
            Schedule.InterchangeMin = NumericUpDownInterchange.Value
            Dirty = True
        End If
        RefreshGrid()
    End Sub

    Private Sub ButtonGenerate_Click(sender As Object, e As EventArgs) Handles ButtonGenerate.Click
        ' Asks for confirmation only when there is something to lose.
        If Schedule.Rows.Count > 0 Then
            If MsgBox("現在のスケジュールを破棄して自動生成し直しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return
        End If
        ' The result is ignored, because the grid is refreshed in either case.
        GenerateSchedule()
        RefreshGrid()
    End Sub

    Private Sub ButtonUp_Click(sender As Object, e As EventArgs) Handles ButtonUp.Click
        Dim Index As Integer = SelectedIndex()
        ' The first row, and having no selection, cannot move up.
        If Index <= 0 Then Return

        Schedule.MoveUp(Index)
        Dirty = True
        ' The selection is moved to the row's new position before RefreshGrid, which reads it back
        ' through SelectedIndex and keeps the cursor on the moved row.
        DataGridViewSchedule.ClearSelection()
        DataGridViewSchedule.Rows(Index - 1).Selected = True
        RefreshGrid()
    End Sub

    Private Sub ButtonDown_Click(sender As Object, e As EventArgs) Handles ButtonDown.Click
        Dim Index As Integer = SelectedIndex()
        ' The last row cannot move down; the extra selection step below works the same way as in
        ' ButtonUp.
        If Index < 0 OrElse Index >= Schedule.Rows.Count - 1 Then Return

        Schedule.MoveDown(Index)
        Dirty = True
        DataGridViewSchedule.ClearSelection()
        DataGridViewSchedule.Rows(Index + 1).Selected = True
        RefreshGrid()
    End Sub

    Private Sub ButtonDuplicate_Click(sender As Object, e As EventArgs) Handles ButtonDuplicate.Click
        Dim Index As Integer = SelectedIndex()
        If Index < 0 Then Return

        Schedule.Duplicate(Index)
        Dirty = True
        RefreshGrid()
    End Sub

    Private Sub ButtonDeleteRow_Click(sender As Object, e As EventArgs) Handles ButtonDeleteRow.Click
        Dim Index As Integer = SelectedIndex()
        If Index < 0 Then Return

        ' RefreshGrid then clamps the selection, so deleting the last row selects the new last
        ' row.
        Schedule.Rows.RemoveAt(Index)
        Dirty = True
        RefreshGrid()
    End Sub

    Private Sub ButtonAddBreak_Click(sender As Object, e As EventArgs) Handles ButtonAddBreak.Click
        Dim Name As String = TextBoxBreakName.Text.Trim
        If Name = "" Then Name = "休憩"
        ' SelectedIndex is -1 when nothing is selected, and it is passed to InsertFree as is.
        Schedule.InsertFree(SelectedIndex, Name, NumericUpDownBreakMin.Value)
        Dirty = True
        RefreshGrid()
    End Sub

    Private Sub SaveSchedule()
        ' The on-screen interchange value is synced in before writing, so the saved file matches
        ' what the user sees.
        Schedule.InterchangeMin = NumericUpDownInterchange.Value
        Schedule.Save()
        Dirty = False
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        SaveSchedule()
        ' Setting OK first lets FormClosing skip the unsaved-changes prompt.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub FormSchedule_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel and the window's close box both reach this point with a result other than OK, so
        ' unsaved edits are confirmed either way.
        If Dirty AndAlso DialogResult <> Windows.Forms.DialogResult.OK Then
            If MsgBox("変更が保存されていません。破棄して閉じますか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' (セーブと同時に)TimeKeeper出力
    ''' </summary>
    Private Sub ButtonTimeKeeper_Click(sender As Object, e As EventArgs) Handles ButtonTimeKeeper.Click
        ' Saves first, so the exported text always matches the stored schedule.
        If Schedule.Rows.Count = 0 Then
            MsgBox("スケジュールがありません。")
            Return
        End If
        SaveSchedule()

        ' The files go under the executable's folder in csv\ plus the event ID padded to four
        ' digits; for example, event 7 uses csv\0007.
        Dim DirPath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) + "\csv\" + FormMain.mEvent.EventID.ToString("0000")

        System.IO.Directory.CreateDirectory(DirPath)
        '既存の出力(TimeKeeper.txt, TimeKeeper_Day1.txt...)は削除して上書き
        For Each OldFile In Directory.GetFiles(DirPath, "TimeKeeper*.txt")
            ' Old files are removed so that day files from an earlier export with more days do not
            ' remain next to the new ones.
            File.Delete(OldFile)
        Next

        Dim Texts As List(Of String) = Schedule.TimeKeeperTexts
        Dim Report As String = ""
        For i As Integer = 0 To Texts.Count - 1
            Dim filepath As String
            ' A single text is written to TimeKeeper.txt; several texts are written to
            ' TimeKeeper_Day1.txt, TimeKeeper_Day2.txt and so on, one per day.
            If Texts.Count = 1 Then
                filepath = DirPath + "\TimeKeeper.txt"
            Else
                filepath = DirPath + "\TimeKeeper_Day" + (i + 1).ToString + ".txt"
            End If
            My.Computer.FileSystem.WriteAllText(filepath, Texts(i), False)
            Report &= vbCrLf & filepath
        Next

        MsgBox("出力しました。" & Report)
    End Sub

    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click
        If Schedule.Rows.Count = 0 Then
            MsgBox("スケジュールがありません。")
            Return
        End If
        SaveSchedule()

        ' The schedule has already been saved even if the user cancels printing here.
        If DialogCopies.ShowDialog = DialogResult.Cancel Then Return

        Cursor.Current = Cursors.WaitCursor
        ' Recalc runs again so that the printed times come from the current rows.
        Schedule.Recalc()

        PrintIndex = 0

        With PrintDocumentSchedule
            .DocumentName = "Time Schedule"
            ' Copies and printer come from the dialog; Print then raises PrintPage once per page
            ' until HasMorePages stays False.
            .PrinterSettings.Copies = DialogCopies.GetCopies
            .PrinterSettings.PrinterName = DialogCopies.GetPrinterName
            .Print()
        End With

        Cursor.Current = Cursors.Default
        MsgBox("印刷完了")
    End Sub

    Private Sub PrintDocumentSchedule_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentSchedule.PrintPage
        DialogCopies.SetPageUnits(e.Graphics)
        Dim LeftMargin As Single = e.MarginBounds.Left
        Dim TopMargin As Single = e.MarginBounds.Top
        Dim RightMargin As Single = e.MarginBounds.Right
        Dim BottomMargin As Single = e.MarginBounds.Bottom

        ' The header and footer are drawn again on every page; only the body continues from
        ' PrintIndex.
        Dim Top As Integer = TopMargin
        e.Graphics.DrawString(FormMain.mEvent.EventName, PrtFontHeader, Brushes.Black, LeftMargin, Top)
        e.Graphics.DrawString("Time Schedule", PrtFontTitle, Brushes.Black, LeftMargin, Top + PrtFontHeader.Height)

        Dim LineY As Integer = Top + PrtFontHeader.Height + PrtFontTitle.Height + 3
        e.Graphics.DrawLine(Pens.Black, LeftMargin, LineY, RightMargin, LineY)

        ' The footer sits at BottomMargin, below the rule drawn one body-line height above it.
        e.Graphics.DrawLine(Pens.Black, LeftMargin, BottomMargin - PrtFontBody.Height, RightMargin, BottomMargin - PrtFontBody.Height)
        e.Graphics.DrawString("Printed by " & FormMain.Text, PrtFontBody, Brushes.Black, LeftMargin, BottomMargin)
        e.Graphics.DrawString(Now.ToString, PrtFontBody, Brushes.Black, LeftMargin + 500, BottomMargin)

        Dim BodyTop As Integer = LineY + 20
        Dim BodyLine As Integer = 0
        Dim BodyLineMax As Integer = 50

        Dim PrevClass As String = ""
        While PrintIndex < Schedule.Rows.Count
            If BodyLine > BodyLineMax Then
                e.HasMorePages = True
                Return
            End If

            Dim rw As CScheduleRow = Schedule.Rows(PrintIndex)

            'クラス名
            Dim ClassName As String = ""
            ' DispName is split on double spaces; a WORK row that splits into exactly three parts
            ' takes the first part as its class name, and any other row gets an empty class name.
            Dim SplitName() As String = rw.DispName.Split(New String() {"  "}, StringSplitOptions.None)              'クラス-ラウンド名  ヒート名 の形
            If rw.RowType = CScheduleRow.CRowType.WORK AndAlso SplitName.Length = 3 Then
                ClassName = SplitName(0)
            End If

            'Dayの切れ目、クラスの切れ目
            Dim DayBreak As Boolean = rw.DayStart AndAlso BodyLine > 0
            ' A day break takes priority over a class break, and neither is drawn at the top of a
            ' page. A class break needs known class names on both sides, so free rows with an
            ' empty name do not cause one.
            Dim ClassBreak As Boolean = Not DayBreak AndAlso BodyLine > 0 AndAlso PrevClass <> "" AndAlso ClassName <> "" AndAlso ClassName <> PrevClass

            If DayBreak OrElse ClassBreak Then
                '区切り線 & 空行一行
                Dim LineYBreak As Single = CSng(BodyTop + (BodyLine + 1) * PrtFontBody.Height)
                Dim LineXR As Single = LeftMargin + (RightMargin - LeftMargin) * 0.8F
                If DayBreak Then
                    'Dayの切れ目は実線
                    e.Graphics.DrawLine(Pens.Black, LeftMargin, LineYBreak, LineXR, LineYBreak)
                Else
                    'クラスが変わったら破線
                    Using DashPen As New Pen(Color.Black)
                        DashPen.DashStyle = Drawing2D.DashStyle.Dash
                        e.Graphics.DrawLine(DashPen, LeftMargin, LineYBreak, LineXR, LineYBreak)
                    End Using
                End If
                ' If the break fills the page, the row itself moves to the next page; PrevClass is
                ' not updated here, so the break check runs again on that page but is skipped
                ' because BodyLine is 0.
                BodyLine += 2
                If BodyLine > BodyLineMax Then
                    e.HasMorePages = True
                    Return
                End If
            End If

            ' Free rows set PrevClass to an empty string, so no class break is drawn right after
            ' them.
            PrevClass = ClassName

            ' The fixed X offsets are in the page units set by SetPageUnits.
            Dim Y As Single = CSng(BodyTop + BodyLine * PrtFontBody.Height)
            e.Graphics.DrawString(CSchedule.FormatTimeMin(rw.StartMin), PrtFontBody, Brushes.Black, LeftMargin, Y)
            e.Graphics.DrawString("-", PrtFontBody, Brushes.Black, LeftMargin + 55, Y)
            e.Graphics.DrawString(CSchedule.FormatTimeMin(rw.EndMin), PrtFontBody, Brushes.Black, LeftMargin + 70, Y)
            e.Graphics.DrawString(rw.DispName, PrtFontBody, Brushes.Black, LeftMargin + 140, Y)

            BodyLine += 1
            PrintIndex += 1
        End While
    End Sub

    Private Sub ButtonPrintSimple_Click(sender As Object, e As EventArgs) Handles ButtonPrintSimple.Click
        If Schedule.Rows.Count = 0 Then
            MsgBox("スケジュールがありません。")
            Return
        End If
        SaveSchedule()

        If DialogCopies.ShowDialog = DialogResult.Cancel Then Return

        Cursor.Current = Cursors.WaitCursor

        ' The lines are taken once before printing, so every page reads the same list.
        SimplePrintLines = Schedule.SimpleLines()

        ' Reset so this document starts from its first line; PrintIndex is shared with the
        ' detailed print.
        PrintIndex = 0

        With PrintDocumentScheduleSimple
            .DocumentName = "Time Schedule (Simple)"
            .PrinterSettings.Copies = DialogCopies.GetCopies
            .PrinterSettings.PrinterName = DialogCopies.GetPrinterName
            .Print()
        End With

        Cursor.Current = Cursors.Default
        MsgBox("印刷完了")
    End Sub

    Private Sub PrintDocumentScheduleSimple_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentScheduleSimple.PrintPage
        DialogCopies.SetPageUnits(e.Graphics)
        Dim LeftMargin As Single = e.MarginBounds.Left
        Dim TopMargin As Single = e.MarginBounds.Top
        Dim RightMargin As Single = e.MarginBounds.Right
        Dim BottomMargin As Single = e.MarginBounds.Bottom

        Dim Top As Integer = TopMargin
        e.Graphics.DrawString(FormMain.mEvent.EventName, PrtFontHeader, Brushes.Black, LeftMargin, Top)
        e.Graphics.DrawString("Time Schedule", PrtFontTitle, Brushes.Black, LeftMargin, Top + PrtFontHeader.Height)

        Dim LineY As Integer = Top + PrtFontHeader.Height + PrtFontTitle.Height + 3
        e.Graphics.DrawLine(Pens.Black, LeftMargin, LineY, RightMargin, LineY)

        e.Graphics.DrawLine(Pens.Black, LeftMargin, BottomMargin - PrtFontBody.Height, RightMargin, BottomMargin - PrtFontBody.Height)
        e.Graphics.DrawString("Printed by " & FormMain.Text, PrtFontBody, Brushes.Black, LeftMargin, BottomMargin)
        e.Graphics.DrawString(Now.ToString, PrtFontBody, Brushes.Black, LeftMargin + 500, BottomMargin)

        Dim BodyTop As Integer = LineY + 20
        Dim BodyLine As Integer = 0
        Dim BodyLineMax As Integer = 36

        While PrintIndex < SimplePrintLines.Count
            If BodyLine > BodyLineMax Then
                e.HasMorePages = True
                Return
            End If

            ' An empty string prints nothing but still uses a line, which leaves a blank gap.
            If SimplePrintLines(PrintIndex) <> "" Then
                Dim Y As Single = CSng(BodyTop + BodyLine * PrtFontSimple.Height)
                e.Graphics.DrawString(SimplePrintLines(PrintIndex), PrtFontSimple, Brushes.Black, LeftMargin, Y)
            End If

            BodyLine += 1
            PrintIndex += 1
        End While
    End Sub

End Class
