Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports Race

''' <summary>FormSchedule as FormEvent's Schedule button opens it, on an event grouped by CGrouping.</summary>
Public Class ScheduleScreenTests
    ''' <summary>
    ''' xUnit creates a new instance for each test, so each test opens the event form again and the
    ''' constructor adds another event.
    ''' </summary>
    Private ReadOnly mEventForm As FormEvent = OpenEventForm()
    Private ReadOnly mEvent As CEvent = Race.My.MyProject.Forms.FormMain.mEvent

    ''' <summary>Touring: 5 drivers (CP/QF heats of 2 and 3, Main B and A), 5/6/7/8 minutes; Buggy: 3 drivers, QF by laps.</summary>
    Public Sub New()
        mEvent.EventName = "Spring Cup"
        ' GetNewEventId keeps this event's rows apart from any event already in the database.
        mEvent.EventID = mEvent.GetNewEventId()
        mEvent.Write()
        AddClass("Touring", 5, CDecoder_Base.RaceModeType.Endurance, 6, 7, 8)
        AddClass("Buggy", 3, CDecoder_Base.RaceModeType.LAP, 5, 5, 5)
        mEvent.ReLoad()
        With Race.My.MyProject.Forms.FormMain.mGrouping
            For vRound As Integer = 0 To 2
                .SetOrderType(vRound, CRaceClass.GridOrder.Input)
            Next
            .GroupingCP()
            .GroupingQF()
            .GroupingFinal()
        End With
        ' Reloaded again so the event object reflects the heats written by the three grouping
        ' calls.
        mEvent.ReLoad()
    End Sub

    Private Sub AddClass(pName As String, pDrivers As Integer, pQFMode As CDecoder_Base.RaceModeType, pQFMin As Integer, pFinalMin As Integer, pMainAMin As Integer)
        Dim vClass As New CRaceClass With {.EventId = mEvent.EventID, .ID = mEvent.GetMaxClassID + 1, .ClassName = pName, .CPHeatMaxSize = 4, .QFHeatMaxSize = 4,
                                           .QFRaceMode = pQFMode, .QFRaceTime = pQFMin, .FinalRaceTime = pFinalMin, .FinalRaceTimeA = pMainAMin,
                                           .FinalHeatMaxSizeA = 4, .FinalHeatMaxSize = 4}
        vClass.Write()
        For n As Integer = 1 To pDrivers
            ' Transponders are class ID times 100 plus the driver number, so class 2's third
            ' driver is "203" and the two classes share none.
            Dim vDriver As New CRaceDriver With {.EventID = mEvent.EventID, .ClassID = vClass.ID, .TpNo = (vClass.ID * 100 + n).ToString, .DriverName = pName & " " & n}
            vDriver.Write()
        Next
    End Sub

    ''' <summary>
    ''' Clicks Schedule; pWork runs on the open FormSchedule once its own Shown handler is done and
    ''' closes it. Message boxes are answered Yes, the lap-mode InputBox "4". Returns the messages.
    ''' </summary>
    Private Function OpenSchedule(pWork As Action(Of FormSchedule)) As List(Of String)
        Dim vForm As FormSchedule = Race.My.MyProject.Forms.FormSchedule
        ' vForm is the My.Forms default instance, the same object the Schedule button shows, so
        ' this handler fires on that showing.
        Dim vShown As EventHandler = Sub() pWork(vForm)
        AddHandler vForm.Shown, vShown
        Try
            Return Answering(Sub() Click(mEventForm, "ButtonSchedule_Click"),
                             Sub(pDialog)
                                 ' The schedule form itself also passes through the dialog hook;
                                 ' any other dialog is taken as the lap-mode InputBox.
                                 If pDialog Is vForm Then Return
                                 mInputBoxes += 1
                                 pDialog.Controls.OfType(Of TextBox).First.Text = "4"
                                 CType(pDialog.AcceptButton, Button).PerformClick()
                             End Sub, DialogResult.Yes)
        Finally
            RemoveHandler vForm.Shown, vShown
            ' Disposing the default instance makes My.Forms create a fresh FormSchedule on the
            ' next access, so no grid or handler is left for the next call.
            vForm.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Counted per test, since each test has its own instance.
    ''' </summary>
    Private mInputBoxes As Integer

    ''' <summary>"start-end name minutes" of each grid row.</summary>
    Private Shared Function Grid(pForm As FormSchedule) As String()
        ' Cells 0 to 3 are start, end, name and minutes; CStr turns an empty cell into an empty
        ' string.
        Return pForm.DataGridViewSchedule.Rows.Cast(Of DataGridViewRow).Select(
            Function(r) CStr(r.Cells(0).Value) & "-" & CStr(r.Cells(1).Value) & " " & CStr(r.Cells(2).Value) & " " & CStr(r.Cells(3).Value)).ToArray
    End Function

    Private Shared Sub SelectRow(pForm As FormSchedule, pIndex As Integer)
        ' Clearing first leaves only the given row selected, the one the buttons act on.
        pForm.DataGridViewSchedule.ClearSelection()
        pForm.DataGridViewSchedule.Rows(pIndex).Selected = True
    End Sub

    ''' <summary>Types pText into a start cell as the grid's edit would, then lets the posted refresh run.</summary>
    Private Shared Sub EditStart(pForm As FormSchedule, pIndex As Integer, pText As String)
        pForm.DataGridViewSchedule.Rows(pIndex).Cells(0).Value = pText
        ' Setting Value raises no CellEndEdit, so the handler is called directly for column 0 of
        ' that row.
        GetType(FormSchedule).GetMethod("DataGridViewSchedule_CellEndEdit", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
            pForm, {pForm.DataGridViewSchedule, New DataGridViewCellEventArgs(0, pIndex)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Each start is the previous end plus the 3-minute changeover, so 9:05 + 3 = 9:08; Buggy's QF
    ''' runs 4 minutes, the InputBox answer, because its QF is by laps.
    ''' </summary>
    Private Shared ReadOnly PlanFromNine As String() = {
        "9:00-9:05 CP 1  Touring  Heat 1 5", "9:08-9:13 CP 1  Touring  Heat 2 5", "9:16-9:21 CP 1  Buggy  Heat 1 5",
        "9:24-9:30 QF 1  Touring  Heat 1 6", "9:33-9:39 QF 1  Touring  Heat 2 6", "9:42-9:46 QF 1  Buggy  Heat 1 4",
        "9:49-9:56 Final 1  Touring  Main B 7", "9:59-10:07 Final 1  Touring  Main A 8", "10:10-10:15 Final 1  Buggy  Main A 5"}

    <Fact>
    Public Sub ScheduleOffersAPlanAsksTheLapHeatTimeAndTimesItFromNineWithTheChangeover()
        Dim vGrid As String() = Nothing
        Dim vMessages = OpenSchedule(Sub(f)
                                         vGrid = Grid(f)
                                         Click(f, "ButtonCancel_Click")
                                     End Sub)

        Assert.Equal(PlanFromNine, vGrid)
        ' Only Buggy's lap-mode QF asks for a time; one message comes on opening with no saved
        ' plan, the other on Cancel.
        Assert.Equal(1, mInputBoxes)
        Assert.Equal(2, vMessages.Count)
        Assert.StartsWith("保存されたスケジュールがありません", vMessages(0))
        Assert.StartsWith("変更が保存されていません", vMessages(1))
    End Sub

    <Fact>
    Public Sub MovingDuplicatingDeletingAndABreakRetimeTheRows()
        Dim vSteps As New List(Of String())
        OpenSchedule(Sub(f)
                         SelectRow(f, 7)
                         ' Moving Touring's Main A up retimes it to 9:49-9:57, and Main B follows
                         ' at 10:00.
                         Click(f, "ButtonUp_Click")
                         vSteps.Add(Grid(f).Skip(6).ToArray)
                         Click(f, "ButtonDown_Click")
                         ' After Down restores the order, Duplicate adds a second Main A as row 8,
                         ' which is deleted again below.
                         Click(f, "ButtonDuplicate_Click")
                         vSteps.Add(Grid(f).Skip(7).ToArray)
                         SelectRow(f, 8)
                         Click(f, "ButtonDeleteRow_Click")
                         SelectRow(f, 5)
                         f.TextBoxBreakName.Text = "Lunch"
                         f.NumericUpDownBreakMin.Value = 30
                         ' The break goes in after the selected row 5, Buggy's QF, running 9:49 to
                         ' 10:19.
                         Click(f, "ButtonAddBreak_Click")
                         vSteps.Add(Grid(f).Skip(5).ToArray)
                         Click(f, "ButtonCancel_Click")
                     End Sub)

        Assert.Equal({"9:49-9:57 Final 1  Touring  Main A 8", "10:00-10:07 Final 1  Touring  Main B 7", "10:10-10:15 Final 1  Buggy  Main A 5"}, vSteps(0))
        Assert.Equal({"9:59-10:07 Final 1  Touring  Main A 8", "10:10-10:18 Final 1  Touring  Main A 8", "10:21-10:26 Final 1  Buggy  Main A 5"}, vSteps(1))
        ' A break adds no changeover after it.
        Assert.Equal({"9:42-9:46 QF 1  Buggy  Heat 1 4", "9:49-10:19 Lunch 30", "10:19-10:26 Final 1  Touring  Main B 7",
                      "10:29-10:37 Final 1  Touring  Main A 8", "10:40-10:45 Final 1  Buggy  Main A 5"}, vSteps(2))
    End Sub

    <Fact>
    Public Sub AStartBeforeThePreviousEndStartsASecondDay()
        Dim vGrid As String() = Nothing
        Dim vColours As Color() = Nothing
        Dim vMessages = OpenSchedule(Sub(f)
                                         EditStart(f, 6, "9:15")
                                         ' 9:15 is before the previous end of 9:46, so row 6
                                         ' starts a second day and is the only LightCyan row;
                                         ' "9.30" is rejected with a message and leaves row 5 at
                                         ' 9:42.
                                         EditStart(f, 3, "9.30")
                                         vGrid = Grid(f).Skip(5).ToArray
                                         vColours = f.DataGridViewSchedule.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.DefaultCellStyle.BackColor).ToArray
                                         Click(f, "ButtonCancel_Click")
                                     End Sub)

        Assert.Equal({"9:42-9:46 QF 1  Buggy  Heat 1 4", "9:15-9:22 Final 1  Touring  Main B 7", "9:25-9:33 Final 1  Touring  Main A 8",
                      "9:36-9:41 Final 1  Buggy  Main A 5"}, vGrid)
        Assert.Equal(Color.LightCyan, vColours(6))
        Assert.Equal(1, vColours.Count(Function(c) c = Color.LightCyan))
        Assert.StartsWith("開始時刻は H:mm 形式で入力してください", vMessages(1))
    End Sub

    <Fact>
    Public Sub OKSavesTheReopenedPlanAndChangedCountsOfferANewOne()
        OpenSchedule(Sub(f)
                         SelectRow(f, 2)
                         ' With no name or length entered, the break is a 10-minute 休憩 after row
                         ' 2, making row 4 Touring's first QF heat; 13:00 is after 9:34, so it
                         ' stays on the same day.
                         Click(f, "ButtonAddBreak_Click")
                         EditStart(f, 4, "13:00")
                         Click(f, "ButtonOK_Click")
                     End Sub)

        Dim vGrid As String() = Nothing
        Dim vMessages = OpenSchedule(Sub(f)
                                         vGrid = Grid(f)
                                         Click(f, "ButtonCancel_Click")
                                     End Sub)
        ' Reopening loads the saved plan without a message: the nine heats plus the break.
        Assert.Empty(vMessages)
        Assert.Equal({"9:16-9:21 CP 1  Buggy  Heat 1 5", "9:24-9:34 休憩 10", "13:00-13:06 QF 1  Touring  Heat 1 6"}, vGrid.Skip(2).Take(3))
        Assert.Equal(10, vGrid.Length)

        mEvent.QFRaceCount = 2
        ' A second QF round changes the event, so the saved fingerprint no longer matches and a
        ' new plan is offered with three more rows, Touring's two QF 2 heats and Buggy's, which
        ' ends at 10:11.
        mEvent.Update()
        vMessages = OpenSchedule(Sub(f)
                                     vGrid = Grid(f)
                                     Click(f, "ButtonOK_Click")
                                 End Sub)
        Assert.StartsWith("イベント定義(ラウンド数・ヒート数・クラス順)がスケジュール保存時から変更されています", vMessages.Single)
        Assert.Equal(PlanFromNine.Length + 3, vGrid.Length)
        Assert.Equal("10:07-10:11 QF 2  Buggy  Heat 1 4", vGrid(8))
    End Sub

    <Fact>
    Public Sub TimeKeeperExportWritesOneFileADayIntoTheEventsCsvFolder()
        ' The event's csv folder beside the program.
        Dim vDir As String = Path.GetDirectoryName(GetType(FormSchedule).Assembly.Location) & "\csv\0001"
        Dim vBase As String = vDir & "\TimeKeeper"
        Dim vFiles As String() = {vBase & ".txt", vBase & "_Day1.txt", vBase & "_Day2.txt"}
        ' Files left by earlier runs are deleted first, so each read sees only this test's export.
        For Each vFile In vFiles
            File.Delete(vFile)
        Next
        Dim vOneDay As String = Nothing, vDay1 As String = Nothing, vDay2 As String = Nothing
        Dim vMessages = OpenSchedule(Sub(f)
                                         Click(f, "ButtonTimeKeeper_Click")
                                         vOneDay = File.ReadAllText(vFiles(0))
                                         ' Row 6 at 9:00 is before the previous end, so it starts
                                         ' day 2 and the export writes one file per day in place
                                         ' of TimeKeeper.txt.
                                         EditStart(f, 6, "9:00")
                                         Click(f, "ButtonTimeKeeper_Click")
                                         vDay1 = File.ReadAllText(vFiles(1))
                                         vDay2 = File.ReadAllText(vFiles(2))
                                         EditStart(f, 6, "")
                                         Click(f, "ButtonTimeKeeper_Click")
                                         Click(f, "ButtonCancel_Click")
                                     End Sub)

        Assert.StartsWith("Spring Cup" & vbCrLf & "9:00" & vbTab & "9:05" & vbTab & "CP 1  Touring  Heat 1" & vbCrLf, vOneDay)
        ' The second-to-last message reports both day files; the last one comes from Cancel.
        Assert.Equal("出力しました。" & vbCrLf & vFiles(1) & vbCrLf & vFiles(2), vMessages(vMessages.Count - 2))
        Assert.StartsWith("Spring Cup Day 1" & vbCrLf & "9:00" & vbTab & "9:05" & vbTab & "CP 1  Touring  Heat 1" & vbCrLf, vDay1)
        Assert.EndsWith("9:42" & vbTab & "9:46" & vbTab & "QF 1  Buggy  Heat 1" & vbCrLf, vDay1)
        Assert.StartsWith("Spring Cup Day 2" & vbCrLf & "9:00" & vbTab & "9:07" & vbTab & "Final 1  Touring  Main B" & vbCrLf, vDay2)
        ' Back to one day, the export deletes the day files it wrote before.
        Assert.Equal({"TimeKeeper.txt"}, Directory.GetFiles(vDir, "TimeKeeper*.txt").Select(Function(f) Path.GetFileName(f)))
        ' Removed at the end so the program's folder keeps no files from this test.
        For Each vFile In vFiles
            File.Delete(vFile)
        Next
    End Sub

    <Fact>
    Public Sub RecalcStartsADayOnlyWhenAFixedStartIsBeforeThePreviousEnd()
        ' With a 3-minute changeover: 10:00-10:05, the blank row follows at 10:08-10:13, 10:19
        ' ends at 10:24, and "x" follows at 10:27, ending 10:32, so the fixed 10:31 falls before
        ' it and starts a day.
        Dim vSchedule As New CSchedule(mEvent) With {.InterchangeMin = 3}
        For Each vStart In {"10:00", "", "10:14", "10:19", "x", "10:31"}
            vSchedule.Rows.Add(New CScheduleRow With {.RowType = CSchedule.RowTypeHeat, .DurationMin = 5, .StartTimeStr = vStart})
        Next
        vSchedule.Recalc()

        ' The first row never starts a day; 10:14 (inside the changeover) and 10:19 (at the previous
        ' end) are not before the previous end; an unreadable time follows on.
        Assert.Equal({"10:00", "10:08", "10:14", "10:19", "10:27", "10:31"}, vSchedule.Rows.Select(Function(r) CSchedule.FormatTimeMin(r.StartMin)))
        Assert.Equal({False, False, False, False, False, True}, vSchedule.Rows.Select(Function(r) r.DayStart))
    End Sub

    <Fact>
    Public Sub ParseTimeMinRejectsAllButHoursColonMinutes()
        For Each vText In {"", "9", "9:00:00", "9.00", "a:00", "9:b", "-1:00", "9:-5", "9:60"}
            Assert.Equal(-1, CSchedule.ParseTimeMin(vText))
        Next
        ' Surrounding spaces are trimmed and hours are not capped: " 9:05 " is 9*60+5 = 545 and
        ' "25:00" is 1500, while the minutes must be 0 to 59.
        Assert.Equal({545, 1500}, {CSchedule.ParseTimeMin(" 9:05 "), CSchedule.ParseTimeMin("25:00")})
    End Sub
End Class
