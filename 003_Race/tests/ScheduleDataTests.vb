Imports Race

Public Class ScheduleDataTests
    ''' <summary>
    ''' Builds a QF heat row with the schedule's display name; an empty pStart leaves the row to
    ''' follow on from the one before.
    ''' </summary>
    Private Shared Function HeatRow(pRoundNum As Integer, pClassId As Integer, pHeat As String, pMin As Integer, Optional pStart As String = "") As CScheduleRow
        Return New CScheduleRow With {.RowType = CSchedule.RowTypeHeat, .RoundCd = CDecoder_Base.RoundCdType.rcQF, .RoundNum = pRoundNum, .ClassID = pClassId,
                                      .HeatName = pHeat, .DispName = "QF " & pRoundNum & "  Open  " & pHeat, .DurationMin = pMin, .StartTimeStr = pStart}
    End Function

    Private Shared Function Lines(pSchedule As CSchedule) As List(Of String)
        ' Joins every stored field plus the computed StartMin, so a load must give back the same
        ' times, not just the same rows.
        Return pSchedule.Rows.Select(Function(r) String.Join("|", r.RowType, r.RoundCd, r.RoundNum, r.ClassID, r.HeatName, r.DispName,
                                                             r.DurationMin, r.StartTimeStr, r.StartMin)).ToList()
    End Function

    <Fact>
    Public Sub SaveThenLoadGivesThePlanItsChangeoverAndFingerprintBack()
        Dim vMain = StartRace()
        vMain.mEvent.EventID = 7
        Dim vSaved As New CSchedule(vMain.mEvent) With {.InterchangeMin = 5}
        vSaved.Rows.Add(HeatRow(1, 2, "Heat 1", 5, "9:00"))
        vSaved.Rows.Add(HeatRow(1, 2, "Heat 2", 6))
        ' The break goes in at index 1, between the round 1 heats, so the round 2 heat added next
        ' is row 3; its 8:30 start is before the previous end, which makes it a day start.
        vSaved.InsertFree(1, "Lunch", 30)
        vSaved.Rows.Add(HeatRow(2, 2, "Heat 1", 5, "8:30"))
        vSaved.Recalc()
        vSaved.Save()

        Dim vLoaded As New CSchedule(vMain.mEvent)
        Assert.True(vLoaded.Load())
        Assert.Equal(Lines(vSaved), Lines(vLoaded))
        Assert.Equal(5, vLoaded.InterchangeMin)
        Assert.Equal(vSaved.EventFingerprint(), vLoaded.SavedFingerprint)
        Assert.True(vLoaded.Rows(3).DayStart)
    End Sub

    <Fact>
    Public Sub ASecondSaveReplacesTheEventsPlanAndLeavesOtherEvents()
        Dim vMain = StartRace()
        ' The event ID is changed on the same event object between saves, since each plan belongs
        ' to one event ID.
        vMain.mEvent.EventID = 1
        Dim vFirst As New CSchedule(vMain.mEvent)
        vFirst.Rows.Add(HeatRow(1, 1, "Heat 1", 5, "9:00"))
        vFirst.Save()
        vMain.mEvent.EventID = 2
        Dim vSecond As New CSchedule(vMain.mEvent)
        vSecond.Rows.AddRange({HeatRow(1, 1, "Heat 1", 5, "9:00"), HeatRow(1, 1, "Heat 2", 5)})
        vSecond.Save()
        vSecond.Rows.RemoveAt(0)
        vSecond.InterchangeMin = 0
        ' Saving event 2 again with one row and no changeover must replace its two rows, not add
        ' to them.
        vSecond.Save()

        Dim vLoaded As New CSchedule(vMain.mEvent)
        vLoaded.Load()
        Assert.Equal({"Heat 2"}, vLoaded.Rows.Select(Function(r) r.HeatName))
        Assert.Equal(0, vLoaded.InterchangeMin)
        vMain.mEvent.EventID = 1
        vLoaded.Load()
        Assert.Equal({"Heat 1"}, vLoaded.Rows.Select(Function(r) r.HeatName))
        ' Event 1 never set InterchangeMin and comes back as 3, the same value an event with no
        ' plan gets below.
        Assert.Equal(3, vLoaded.InterchangeMin)
    End Sub

    <Fact>
    Public Sub AnEventWithoutASavedPlanLoadsNothingWithTheDefaultChangeover()
        Dim vMain = StartRace()
        vMain.mEvent.EventID = 3
        Dim vSchedule As New CSchedule(vMain.mEvent) With {.InterchangeMin = 9}
        vSchedule.Rows.Add(HeatRow(1, 1, "Heat 1", 5))

        ' Load clears the rows and changeover set before the call rather than keeping them.
        Assert.False(vSchedule.Load())
        Assert.Empty(vSchedule.Rows)
        Assert.Equal(3, vSchedule.InterchangeMin)
        Assert.Equal("", vSchedule.SavedFingerprint)
    End Sub
End Class
