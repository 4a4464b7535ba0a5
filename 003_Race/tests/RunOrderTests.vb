''' <summary>
''' Checks how the program orders and regroups runs: the schedule built from each class's heat
''' columns, the final run order saved as a column-and-row layout, and the heat editor's reading and
''' saving of a final grouping. Each test writes heat names straight into entries through SetHeats,
''' then reads the outcome back through CSchedule, CEvent or FormHeatEdit.
''' </summary>
Public Class RunOrderTests
    Private Sub SetHeats(pRound As String, pClassId As Integer, ParamArray pHeats() As String)
        For n As Integer = 1 To pHeats.Length
            ' pRound is joined into the column names, so it must be a prefix with _heat and
            ' _car_no columns such as "cp" or "final"; the n-th heat name goes to the class's n-th
            ' transponder, each on car 1.
            Exec("UPDATE entries SET " & pRound & "_heat = @p0, " & pRound & "_car_no = 1 WHERE tp_no = @p1", pHeats(n - 1), TpNo(pClassId, n))
        Next
    End Sub

    Private Function ScheduleNames(pEvent As CEvent) As String()
        Dim vSchedule As New CSchedule(pEvent)
        vSchedule.Generate()
        Return vSchedule.Rows.Select(Function(r) r.DispName).ToArray
    End Function

    <Fact>
    Public Sub ScheduleRunsClassesInTheirOrderHeatsByNumberAndMainsFromTheLast()
        Dim vEvent As CEvent = NewEvent(10, 3)
        vEvent.QFRaceCount = 0
        vEvent.ClassList.Reverse()
        ' Class 1's drivers get Heat 10 down to Heat 1, yet the expected schedule lists Heat 1 to
        ' 10: heats run by their number, not by driver order.
        SetHeats("cp", 1, Enumerable.Range(1, 10).Select(Function(i) "Heat " & (11 - i)).ToArray)
        SetHeats("cp", 2, "Heat 2", "Heat 1", "Heat 1")
        SetHeats("final", 1, "Main A", "Main C", "Main B")
        SetHeats("final", 2, "Main B", "Main A")

        Dim vExpected As New List(Of String) From {"CP 1  Class B  Heat 1", "CP 1  Class B  Heat 2"}
        vExpected.AddRange(Enumerable.Range(1, 10).Select(Function(i) "CP 1  Class A  Heat " & i))
        ' Class A's drivers 4 to 10 are not grouped for the final ("Heat 99"): they make no heat.
        vExpected.AddRange({"Final 1  Class B  Main B", "Final 1  Class B  Main A", "Final 1  Class A  Main C", "Final 1  Class A  Main B", "Final 1  Class A  Main A"})
        Assert.Equal(vExpected, ScheduleNames(vEvent))
    End Sub

    <Fact>
    Public Sub SavedFinalOrderIsTheOrderTheFinalsRun()
        Dim vEvent As CEvent = NewEvent(2, 2)
        vEvent.CPRaceCount = 0
        vEvent.QFRaceCount = 0
        SetHeats("final", 1, "Main A", "Main B")
        SetHeats("final", 2, "Main A", "Main B")
        ' By default each class fills one column, 0 for Class A and 1 for Class B, with its last
        ' main in row 0.
        Dim vLayout As List(Of CRunSeqItem) = vEvent.GetFinalOrderLayout()
        Assert.Equal({"0/0 Class A Main B", "0/1 Class A Main A", "1/0 Class B Main B", "1/1 Class B Main A"},
                     vLayout.Select(Function(x) x.Col & "/" & x.Row & " " & x.ClassName & " " & x.HeatName))

        ' All B mains first: Class B's Main B moves to the first column, Class A's Main A to the second.
        vLayout(1).Col = 1
        vLayout(1).Row = 0
        vLayout(2).Col = 0
        vLayout(2).Row = 1
        ' The schedule then runs column 0 top to bottom before column 1.
        vEvent.SaveFinalOrder(vLayout)
        Assert.Equal({"Final 1  Class A  Main B", "Final 1  Class B  Main B", "Final 1  Class A  Main A", "Final 1  Class B  Main A"}, ScheduleNames(vEvent))

        ' A later grouping turns Class A's Main B into a Main C: the heat gone drops out, the new one follows.
        SetHeats("final", 1, "Main A", "Main C")
        ' Main C is not in the saved layout, so it is appended after the saved heats that still
        ' exist.
        Assert.Equal({"Class B Main B", "Class A Main A", "Class B Main A", "Class A Main C"},
                     vEvent.GetRunSequence(CDecoder_Base.RoundCdType.rcFinal).Select(Function(x) x.ClassName & " " & x.HeatName))
    End Sub

    <Fact>
    Public Sub HeatEditorReadsMainsAsHeatNumbersAndSavesADroppedDriver()
        Dim vEvent As CEvent = NewEvent(5)
        SetHeats("final", 1, "Main A", "Main A", "Main B", "Main B")
        Exec("UPDATE entries SET final_car_no = 2 WHERE driver_name IN ('D2', 'D4')")
        Exec("UPDATE entries SET final_heat = NULL, final_car_no = NULL WHERE driver_name = 'D5'")
        Dim vForm As New FormHeatEdit With {.EventID = 1, .ClassID = 1, .RoundType = CDecoder_Base.RoundCdType.rcFinal}
        GetType(FormHeatEdit).GetMethod("SetDriver", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(vForm, Nothing)
        Dim vCards = CType(GetType(FormHeatEdit).GetField("DriverList", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(vForm), List(Of UserControlDriver))
        Dim vCard As Func(Of String, UserControlDriver) = Function(pName) vCards.Find(Function(c) c.DriverName = pName)
        ' Main B is read as heat 2, and D5, with no final heat, as 99.
        Assert.Equal({2, 2}, {vCard("D4").Heat, vCard("D4").CarNo})
        Assert.Equal(99, vCard("D5").Heat)
        vForm.CleanUP()

        ' D4 is dropped on Main A's first place.
        vCard("D4").Heat = 1
        vCard("D4").CarNo = 1
        vCard("D4").MovedFlg = True
        vForm.CleanUP()
        ' The form is never shown, so its private handlers are invoked through reflection.
        GetType(FormHeatEdit).GetMethod("ButtonOK_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(vForm, {Nothing, EventArgs.Empty})
        vForm.Dispose()

        vEvent.UpdateFinalDriverList(1, 1)
        ' D4 takes Main A's first place and pushes D1 and D2 to places 2 and 3, while D5, held at
        ' 99, is saved into a new Main C, raising the final heat count to 3.
        Assert.Equal({"Main A/1/D4", "Main A/2/D1", "Main A/3/D2", "Main B/1/D3", "Main C/1/D5"}, GridRows(vEvent.DataTableFinalDriverList, "final"))
        Assert.Equal({"3"}, Values("SELECT final_heat_count FROM classes"))
    End Sub
End Class
