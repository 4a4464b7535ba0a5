Imports System.Reflection
Imports Race

''' <summary>Events and classes as FormEvent runs them through CEvent and CRaceClass.</summary>
Public Class EventTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts the race again and event IDs
    ''' begin at 1.
    ''' </summary>
    Private ReadOnly mMain As FormMain = StartRace()

    ''' <summary>FormEvent ButtonEventAdd: a new CEvent takes GetNewEventId, then becomes mEvent and is written.</summary>
    Private Function AddEvent(pName As String) As CEvent
        Dim vEvent As New CEvent
        vEvent.EventName = pName
        ' The ID is taken before the event becomes mEvent: the first call gives 1 and the second
        ' gives 2.
        vEvent.EventID = vEvent.GetNewEventId()
        mMain.mEvent = vEvent
        mMain.mEvent.Write()
        Return vEvent
    End Function

    ''' <summary>FormEvent ButtonClassAdd: appended to ClassList, ID one above GetMaxClassID, written, then FindByID.</summary>
    Private Function AddClass(pName As String) As CRaceClass
        Dim vClass As New CRaceClass
        vClass.EventId = mMain.mEvent.EventID
        ' The class is added to ClassList before its ID is set, in the same order FormEvent
        ' follows.
        mMain.mEvent.ClassList.Add(vClass)
        vClass.ID = mMain.mEvent.GetMaxClassID + 1
        vClass.ClassName = pName
        vClass.Write()
        ' mEvent is reloaded by its own ID, so ClassList is rebuilt from the stored rows.
        mMain.mEvent.FindByID(mMain.mEvent.EventID)
        Return vClass
    End Function

    ''' <summary>An entry written as FormEvent's driver dialog writes it.</summary>
    Private Sub InsertEntry(pEventId As Integer, pClassId As Integer, pTpNo As String, pName As String)
        Dim vDriver As New Race.CRaceDriver With {.EventID = pEventId, .ClassID = pClassId, .TpNo = pTpNo, .DriverName = pName}
        vDriver.Write()
    End Sub

    Private Function DriverNames(pEventId As Integer, pClassId As Integer) As String
        ' The driver table is refilled for one event and class, and the names are joined with
        ' commas; an empty table gives "".
        mMain.mEvent.UpdateDriverList(pEventId, pClassId)
        Return String.Join(",", mMain.mEvent.DataTableDriverList.Rows.Cast(Of DataRow).Select(Function(r) r("driver_name").ToString))
    End Function

    ''' <summary>A new start: FormMain's Load again on the same working folder and file.</summary>
    Private Sub Restart()
        GetType(FormMain).GetMethod("FormMain_Load", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(mMain, {mMain, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub AddEventWritesItUnderTheNextIdAndEditUpdatesIt()
        ' Before any event is added, mEvent's EventID is 0.
        Assert.Equal(0, mMain.mEvent.EventID)
        Assert.Equal(1, AddEvent("First").EventID)
        Dim vEvent As CEvent = AddEvent("Second")
        Assert.Equal(2, vEvent.EventID)

        vEvent.EventName = "Second Cup"
        ' The date is compared as yyyy-MM-dd, so neither its time part nor the culture affects the
        ' check.
        vEvent.Firstdate = New Date(2024, 5, 3)
        vEvent.EventDates = 2
        vEvent.CPRaceCount = 0
        vEvent.QFRaceCount = 4
        vEvent.FinalRaceCount = 3
        vEvent.Update()

        Dim vLoaded As New CEvent
        vLoaded.FindByID(2)
        Assert.Equal({"Second Cup", "2024-05-03", "2", "0", "4", "3"},
                     {vLoaded.EventName, vLoaded.Firstdate.ToString("yyyy-MM-dd"), vLoaded.EventDates.ToString, vLoaded.CPRaceCount.ToString,
                      vLoaded.QFRaceCount.ToString, vLoaded.FinalRaceCount.ToString})
        ' Updating event 2 leaves event 1 as it was.
        vLoaded.FindByID(1)
        Assert.Equal("First", vLoaded.EventName)
    End Sub

    <Fact>
    Public Sub NewClassIdIsTheHighestOfItsEventPlusOneAndRunsLast()
        AddEvent("A")
        AddClass("C1")
        AddClass("C2")
        AddClass("C3")
        ' C2 (ID 2) is deleted, but the highest ID is still 3, so C4 gets 4 and ID 2 is not
        ' reused; the list keeps C1, C3, C4.
        mMain.mEvent.ClassList(1).Delete()
        Assert.Equal(4, AddClass("C4").ID)
        Assert.Equal({"C1", "C3", "C4"}, mMain.mEvent.ClassList.Select(Function(c) c.ClassName))

        AddEvent("B")
        ' Event B has no classes, so its maximum is 0 and its first class gets ID 1; class IDs
        ' count per event.
        Assert.Equal(0, mMain.mEvent.GetMaxClassID)
        Assert.Equal(1, AddClass("B1").ID)
    End Sub

    <Fact>
    Public Sub EditClassStoresItsSettingsAndDeleteRemovesItWithItsDrivers()
        Dim vEvent As CEvent = AddEvent("A")
        AddClass("C1")
        AddClass("C2")
        InsertEntry(vEvent.EventID, 1, "101", "Ann")
        InsertEntry(vEvent.EventID, 2, "201", "Bob")

        Dim vClass As CRaceClass = mMain.mEvent.ClassList(0)
        vClass.ClassName = "Open"
        vClass.QFGridOrder = CRaceClass.GridOrder.BestLap
        vClass.FinalHeatMaxSizeA = 8
        vClass.Update()
        ' The event is reloaded and the class fetched again, so the check reads stored values
        ' rather than the edited object.
        mMain.mEvent.FindByID(vEvent.EventID)
        vClass = mMain.mEvent.ClassList(0)
        Assert.Equal({"Open", "BestLap", "8"}, {vClass.ClassName, vClass.QFGridOrder.ToString, vClass.FinalHeatMaxSizeA.ToString})

        ' Deleting class 1 also removes its driver Ann; class 2 and Bob stay.
        vClass.Delete()
        mMain.mEvent.FindByID(vEvent.EventID)
        Assert.Equal({2}, mMain.mEvent.ClassList.Select(Function(c) c.ID))
        Assert.Equal("", DriverNames(vEvent.EventID, 1))
        Assert.Equal("Bob", DriverNames(vEvent.EventID, 2))
        ' A class added now takes ID 3, so it starts without the deleted class's drivers.
        Assert.Equal("", DriverNames(vEvent.EventID, AddClass("New").ID))
    End Sub

    <Fact>
    Public Sub ClassOrderIsStoredAndClassListFollowsItAfterReLoad()
        AddEvent("A")
        AddClass("C1")
        AddClass("C2")
        AddClass("C3")
        ' The order 3, 1, 2 is stored and survives ReLoad; the classes table returns the IDs as
        ' Long, hence the 3L in the check.
        mMain.mEvent.UpdateClassOrder(New List(Of Integer) From {3, 1, 2})
        mMain.mEvent.ReLoad()
        Assert.Equal({3, 1, 2}, mMain.mEvent.ClassList.Select(Function(c) c.ID))
        Assert.Equal({3L, 1L, 2L}, mMain.mEvent.GetClassesTable().Rows.Cast(Of DataRow).Select(Function(r) CLng(r("id"))))
        Assert.Equal("C3", mMain.mEvent.GetClassNameById(3))
    End Sub

    <Fact>
    Public Sub DriverListHoldsTheEntriesOfOneClassWithTheGridColumns()
        Dim vEvent As CEvent = AddEvent("A")
        AddClass("C1")
        AddClass("C2")
        InsertEntry(vEvent.EventID, 1, "101", "Ann")
        InsertEntry(vEvent.EventID, 2, "201", "Bob")
        InsertEntry(vEvent.EventID, 1, "102", "Cid")

        Assert.Equal("Ann,Cid", DriverNames(vEvent.EventID, 1))
        ' These are the columns the driver grid binds to, including the three round groups of
        ' order, heat and car number.
        For Each vColumn As String In {"id", "event_id", "class_id", "tp_no", "driver_name", "driver_memo", "driver_team", "mail_add",
                                       "cp_order", "cp_heat", "cp_car_no", "qf_order", "qf_heat", "qf_car_no", "final_order", "final_heat", "final_car_no"}
            Assert.True(mMain.mEvent.DataTableDriverList.Columns.Contains(vColumn), vColumn)
        Next
        Assert.Equal("Bob", DriverNames(vEvent.EventID, 2))
    End Sub

    <Fact>
    Public Sub CopiedEventHasItsOwnClassesAndDriversAndCancelRemovesOnlyTheCopy()
        AddEvent("Original")
        AddClass("C1")
        AddClass("C2")
        ' A stored order of 2, 1 lets the test check that the copy keeps it.
        mMain.mEvent.UpdateClassOrder(New List(Of Integer) From {2, 1})
        InsertEntry(1, 1, "101", "Ann")
        InsertEntry(1, 2, "201", "Bob")

        ' FormEvent ButtonEventSelect: FindByID of the chosen event, Copy, then Write on OK.
        mMain.mEvent.FindByID(1)
        ' Copy gives the event the next ID, 2, and the copy carries its own classes and drivers,
        ' as the following checks show.
        mMain.mEvent.Copy()
        Assert.Equal(2, mMain.mEvent.EventID)
        mMain.mEvent.EventName = "Copy"
        mMain.mEvent.Write()
        Assert.Equal({2, 1}, mMain.mEvent.ClassList.Select(Function(c) c.ID))
        Assert.Equal("Ann", DriverNames(2, 1))
        mMain.mEvent.ClassList(0).ClassName = "Changed"
        mMain.mEvent.ClassList(0).Update()
        ' The copied Ann has her own row ID, not 1 (the original's), so editing the copy cannot
        ' touch the original's rows.
        Assert.NotEqual(1L, mMain.mEvent.DataTableDriverList.Rows(0)("id"))
        Dim vLoaded As New CEvent
        vLoaded.FindByID(2)
        Assert.Equal({"Copy", "Changed"}, {vLoaded.EventName, vLoaded.ClassList(0).ClassName})
        vLoaded.FindByID(1)
        ' The original still lists C2 first under its stored order, and its name is unchanged.
        Assert.Equal({"Original", "C2"}, {vLoaded.EventName, vLoaded.ClassList(0).ClassName})

        ' Cancel: the copy is deleted and the original stays whole.
        mMain.mEvent.FindByID(1)
        mMain.mEvent.Copy()
        ' The ID is 3 because 2 is held by the first copy.
        Assert.Equal(3, mMain.mEvent.EventID)
        mMain.mEvent.Delete()
        vLoaded.FindByID(3)
        Assert.Equal(0, vLoaded.EventID)
        Assert.Equal("", DriverNames(3, 1))
        vLoaded.FindByID(1)
        Assert.Equal(2, vLoaded.ClassList.Count)
        Assert.Equal("Ann", DriverNames(1, 1))
        Assert.Equal("Bob", DriverNames(1, 2))
    End Sub

    <Fact>
    Public Sub DeletingAnEventRemovesItsClassesAndDriversAndLeavesNoEvent()
        AddEvent("Kept")
        AddClass("K1")
        InsertEntry(1, 1, "101", "Ann")
        Dim vEvent As CEvent = AddEvent("Gone")
        AddClass("G1")
        InsertEntry(2, 1, "201", "Bob")

        vEvent.Delete()
        ' After Delete, the object is reset: EventID 0, EventDates 1, FinalRaceCount 1 and an
        ' empty ClassList.
        Assert.Equal({0, 1, 1, 0}, {vEvent.EventID, vEvent.EventDates, vEvent.FinalRaceCount, vEvent.ClassList.Count})
        vEvent.FindByID(2)
        ' FindByID on an ID that no longer exists leaves EventID at 0 and finds no classes.
        Assert.Equal(0, vEvent.EventID)
        Assert.Equal(0, vEvent.GetClassesTable().Rows.Count)
        Assert.Equal("", DriverNames(2, 1))
        vEvent.FindByID(1)
        Assert.Equal("K1", vEvent.ClassList(0).ClassName)
        Assert.Equal("Ann", DriverNames(1, 1))
    End Sub

    <Fact>
    Public Sub ClassesAndSettingsComeBackAfterANewStart()
        AddEvent("Cup")
        Dim vClass As New CRaceClass
        ' Every setting gets a value of its own, so the comparison of all fields below fails if
        ' any one is not stored or not read back.
        With vClass
            .EventId = 1 : .ID = 1 : .ClassName = "Stock"
            .CPRaceMode = CDecoder_Base.RaceModeType.LAP : .CPRaceTime = 6 : .CPRaceType = CRaceClass.RaceType.BestLap
            .CPStartType = CRaceClass.StartType.Flag : .CPHeatMaxSize = 7 : .CPHeatCount = 2 : .CPGridOrder = CRaceClass.GridOrder.Random : .CPPointNumber = 1
            .QFRaceMode = CDecoder_Base.RaceModeType.LAP : .QFRaceTime = 8 : .QFRaceType = CRaceClass.RaceType.GLap
            .QFStartType = CRaceClass.StartType.Flag : .QFHeatMaxSize = 9 : .QFHeatCount = 3 : .QFGridOrder = CRaceClass.GridOrder.CBest3Lap : .QFPointNumber = 2
            .FinalRaceMode = CDecoder_Base.RaceModeType.LAP : .FinalRaceTime = 11 : .FinalRaceTimeA = 12 : .FinalRaceType = CRaceClass.RaceType.CBest3Lap
            .FinalStartType = CRaceClass.StartType.Stagger : .FinalHeatMaxSizeA = 13 : .FinalHeatMaxSize = 14 : .FinalHeatCount = 4
            .FinalGridOrder = CRaceClass.GridOrder.PointGLap : .FinalPointNumber = 5
        End With
        vClass.Write()

        Restart()
        mMain.mEvent.FindByID(1)
        Assert.Equal("Cup", mMain.mEvent.EventName)
        Dim vLoaded As CRaceClass = Assert.Single(mMain.mEvent.ClassList)
        ' GetFields returns each public field of CRaceClass, so a newly added public field is
        ' checked without changing this test.
        For Each vField As FieldInfo In GetType(CRaceClass).GetFields()
            Assert.Equal(vField.GetValue(vClass), vField.GetValue(vLoaded))
        Next
    End Sub
End Class
