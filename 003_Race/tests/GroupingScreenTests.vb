Imports Race

''' <summary>FormEvent with the event of EntriesTestData chosen as a user chooses it, and its round grids as shown.</summary>
Friend Module EventScreen
    ''' <summary>Event Settings shown, then event 1 picked in the event list (Select, OK); the class settings NewEvent leaves out get their defaults.</summary>
    Public Function SelectEvent() As FormEvent
        ' The UPDATE has no WHERE clause, so every class in the file gets these race settings
        ' before the form reads them.
        Exec("UPDATE classes SET cp_race_mode = 1, cp_race_time = 5, cp_race_type = 2, cp_start_type = 0, cp_point_num = 0, qf_race_mode = 1, qf_race_time = 5, " &
             "qf_race_type = 2, qf_start_type = 0, final_race_mode = 1, final_race_time = 5, final_race_time_a = 5, final_race_type = 2, final_start_type = 1, final_point_num = 0")
        Dim vForm As FormEvent = Race.My.MyProject.Forms.FormEvent
        vForm.Show()
        ' Select opens the event list, and its OK handler takes event 1 as the current event.
        Answering(Sub() Click(vForm, "ButtonEventSetup_Click"), Sub(f) Click(f, "ButtonOK_Click"))
        Return vForm
    End Function

    ''' <summary>"heat/car/driver" of each row the tab's grid shows for class pClassIndex of the combo.</summary>
    Public Function Shown(pForm As FormEvent, pTab As Integer, pClassIndex As Integer) As String()
        pForm.TabControl1.SelectedIndex = pTab
        ' pTab 3, 4 and 5 pick CP, QF and Final; any other tab index is outside the arrays and
        ' throws. For example, pTab 4 gives index 1: the QF combo, the QF grid and the "qf"
        ' prefix.
        Dim vCombo As ComboBox = {pForm.ComboBoxCPClass, pForm.ComboBoxQFClass, pForm.ComboBoxFinalClass}(pTab - 3)
        Dim vGrid As DataGridView = {pForm.DataGridViewCPDriver, pForm.DataGridViewQFDriver, pForm.DataGridViewFinalDriver}(pTab - 3)
        Dim vPrefix As String = {"cp", "qf", "final"}(pTab - 3)
        vCombo.SelectedIndex = pClassIndex
        ' Pending window messages run before the rows are read, after the class change.
        Application.DoEvents()
        Return vGrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(vPrefix & "_heat").Value.ToString & "/" & r.Cells(vPrefix & "_car_no").Value.ToString & "/" &
                                                              r.Cells("driver_name").Value.ToString).ToArray
    End Function

    ''' <summary>Runs a grouping button, answering Yes and the order dialog with pOrder (-1: Cancel); the messages shown.</summary>
    Public Function Group(pForm As FormEvent, pHandler As String, Optional pOrder As Integer = 0) As List(Of String)
        ' Message boxes are answered with Yes, and the order dialog is handled here; the returned
        ' list holds the text of each message shown.
        Return Answering(Sub() Click(pForm, pHandler),
                         Sub(f)
                             Dim vDialog As DialogGroupingOrder = CType(f, DialogGroupingOrder)
                             ' With -1, the dialog is cancelled directly and OK is never clicked.
                             If pOrder < 0 Then vDialog.DialogResult = DialogResult.Cancel : Return
                             vDialog.ComboBoxOrder.SelectedIndex = pOrder
                             Click(vDialog, "ButtonOK_Click")
                         End Sub, DialogResult.Yes)
    End Function

    Public Function Heats(pRows As String()) As String()
        ' Rows are grouped by the text before the first "/" in first-seen order; for example,
        ' "Heat 1/1/D8" and "Heat 1/2/D9" give "Heat 1 x2".
        Return pRows.GroupBy(Function(r) r.Split("/"c)(0)).Select(Function(g) g.Key & " x" & g.Count).ToArray
    End Function
End Module

Public Class GroupingScreenTests
    <Fact>
    Public Sub CPGroupingByEntryOrderAndByRandomDrawFillsTheCPTab()
        ' Class A gets 10 drivers and Class B gets 12.
        NewEvent(10, 12)
        Dim vForm As FormEvent = SelectEvent()

        Assert.Equal({"CPの組み分けをしますか？", "組み分け完了"}, Group(vForm, "ButtonCPGrouping_Click", 0))
        ' Grouping by entry order fills the heats from the back: the first four drivers go to Heat
        ' 3 and the last three to Heat 1.
        Assert.Equal({"Heat 1/1/D8", "Heat 1/2/D9", "Heat 1/3/D10", "Heat 2/1/D5", "Heat 2/2/D6", "Heat 2/3/D7",
                      "Heat 3/1/D1", "Heat 3/2/D2", "Heat 3/3/D3", "Heat 3/4/D4"}, Shown(vForm, 3, 0))

        ' A random draw numbers Class B's drivers 1 to 12 (entry order gives their IDs, 11 to 22).
        Group(vForm, "ButtonCPGrouping_Click", 1)
        Assert.Equal({"Heat 1 x4", "Heat 2 x4", "Heat 3 x4"}, Heats(Shown(vForm, 3, 1)))
        ' cp_order counts down from the first heat: Heat 1 holds 9 to 12, and Heat 3 holds 1 to 4.
        Assert.Equal({"9", "10", "11", "12", "5", "6", "7", "8", "1", "2", "3", "4"},
                     vForm.DataGridViewCPDriver.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("cp_order").Value.ToString))
        ' Both sides are sorted as strings, so the check shows that each of D1 to D12 appears
        ' exactly once in the draw.
        Assert.Equal(Enumerable.Range(1, 12).Select(Function(i) "D" & i).OrderBy(Function(s) s),
                     Shown(vForm, 3, 1).Select(Function(r) r.Split("/"c)(2)).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub QFGroupingCopiesTheCPHeatsForSameOrderAsCPAndRanksByCPBestLap()
        NewEvent(10, 12)
        ' Only class 1 ranks by best lap in QF; class 2 keeps "Same Order as CP".
        Exec("UPDATE classes SET qf_grid_order = @p0 WHERE id = 1", CInt(CRaceClass.GridOrder.BestLap))
        For n As Integer = 1 To 10
            AddSession(0, 1, n, 30 - n)
        Next
        Dim vForm As FormEvent = SelectEvent()
        Group(vForm, "ButtonCPGrouping_Click", 1)

        Assert.Equal({"QFの組み分けをしますか？", "組み分け完了"}, Group(vForm, "ButtonQFGrouping_Click"))
        Assert.Equal({"Heat 1/1/D3", "Heat 1/2/D2", "Heat 1/3/D1", "Heat 2/1/D6", "Heat 2/2/D5", "Heat 2/3/D4",
                      "Heat 3/1/D10", "Heat 3/2/D9", "Heat 3/3/D8", "Heat 3/4/D7"}, Shown(vForm, 4, 0))
        ' Class B's QF rows equal its CP rows, so the random CP draw is copied unchanged.
        Assert.Equal(Shown(vForm, 3, 1), Shown(vForm, 4, 1))
    End Sub

    <Fact>
    Public Sub QFGroupingWithoutCPAsksTheOrderAndCancelGroupsNothing()
        NewEvent(10, 12)
        ' The events have no CP rounds, so there is no CP order to copy, and QF grouping asks for
        ' an order instead.
        Exec("UPDATE events SET cp_race_count = 0")
        Exec("UPDATE classes SET qf_grid_order = @p0", CInt(CRaceClass.GridOrder.BestLap))
        Dim vForm As FormEvent = SelectEvent()

        Assert.Equal({"QFの組み分けをしますか？"}, Group(vForm, "ButtonQFGrouping_Click", -1))
        ' After Cancel, every driver keeps the ungrouped heat name "Heat 99".
        Assert.Equal({"Heat 99 x10"}, Heats(Shown(vForm, 4, 0)))
        ' The order chosen here replaces the classes' own setting.
        Group(vForm, "ButtonQFGrouping_Click", 0)
        Assert.Equal("Heat 3/1/D1", Shown(vForm, 4, 0)(6))
        ' The combo's first entry is written to every class and reads back as 4.
        Assert.Equal({"4"}, Values("SELECT DISTINCT qf_grid_order FROM classes"))
    End Sub

    <Fact>
    Public Sub FinalGroupingFillsMainAWithItsSizeFirstThenMainBAndC()
        NewEvent(10, 12)
        ' Main A takes up to 5 drivers and each later main up to 4, so Class B's 12 drivers split
        ' 5, 4, 3.
        Exec("UPDATE classes SET final_grid_order = @p0, final_heat_max_size_a = 5, final_heat_max_size = 4", CInt(CRaceClass.GridOrder.Input))
        Dim vForm As FormEvent = SelectEvent()

        Assert.Equal({"Finalの組み分けをしますか？", "組み分け完了"}, Group(vForm, "ButtonRACGrouping_Click"))
        Dim vRows As String() = Shown(vForm, 5, 1)
        Assert.Equal({"Main A x5", "Main B x4", "Main C x3"}, Heats(vRows))
        ' Rows 0, 5 and 11 mark the start of Main A, the start of Main B and the third car of Main
        ' C.
        Assert.Equal({"Main A/1/D1", "Main B/1/D6", "Main C/3/D12"}, {vRows(0), vRows(5), vRows(11)})
    End Sub

    <Fact>
    Public Sub PointBasedFinalOrderCountsTheBestQFRoundsOfEachDriver()
        NewEvent(3, 1)
        Exec("UPDATE events SET qf_race_count = 3")
        ' Three QF rounds are run, and only each driver's best two rounds count toward the points.
        Exec("UPDATE classes SET final_grid_order = @p0, qf_point_num = 2", CInt(CRaceClass.GridOrder.PointBestLap))
        ' Points by round: D1 155, 152, 153 (best two 308); D2 153, 155, 152 (308); D3 152, 153, 155 (308).
        ' Tied totals go by the best counted run: D3's 29.0 s, D1's 29.5 s, D2's 30.05 s.
        For Each vRun In {({1, 1, 30000}), ({1, 2, 30100}), ({1, 3, 30200}), ({2, 2, 30050}), ({2, 3, 30300}), ({2, 1, 30400}),
                          ({3, 3, 29000}), ({3, 1, 29500}), ({3, 2, 29600})}
            AddSession(1, vRun(0), vRun(1), vRun(2))
        Next
        Dim vForm As FormEvent = SelectEvent()

        Group(vForm, "ButtonRACGrouping_Click")
        Assert.Equal({"Main A/1/D3", "Main A/2/D1", "Main A/3/D2"}, Shown(vForm, 5, 0))
    End Sub

    <Fact>
    Public Sub QFRegroupRanksByTheQFRunsAsTheFinalSettingSays()
        NewEvent(10, 12)
        ' Class 1's final setting is best lap, and the regroup uses that setting to rank the QF
        ' runs.
        Exec("UPDATE classes SET final_grid_order = @p0 WHERE id = 1", CInt(CRaceClass.GridOrder.BestLap))
        For n As Integer = 1 To 10
            AddSession(1, 1, n, 30 - n)
        Next
        Dim vForm As FormEvent = SelectEvent()

        Assert.Equal({"ここまでの予選結果で予選を再組み分けしますか？", "組み分け完了"}, Group(vForm, "ButtonQFReGrouping_Click"))
        ' The last heat holds the four drivers whose QF runs rank them there, in the order D10,
        ' D9, D8, D7.
        Assert.Equal({"Heat 3/1/D10", "Heat 3/2/D9", "Heat 3/3/D8", "Heat 3/4/D7"}, Shown(vForm, 4, 0).Skip(6))
    End Sub

    <Fact>
    Public Sub AClassWhoseSettingTheRoundDoesNotSupportIsNamedInTheMessage()
        NewEvent(3, 3)
        ' GLap is set for class 2's QF; that round does not support it, so the class is reported
        ' in the message.
        Exec("UPDATE classes SET qf_grid_order = @p0 WHERE id = 2", CInt(CRaceClass.GridOrder.GLap))
        Dim vForm As FormEvent = SelectEvent()

        Dim vMessage As String = Group(vForm, "ButtonQFGrouping_Click").Last
        ' Grouping still finishes; the completion message names only the class whose setting was
        ' not applied, together with its stored value.
        Assert.StartsWith("組み分け完了", vMessage)
        Assert.Contains("Class B (設定値=12, QFの組み分け設定が未対応)", vMessage)
        Assert.DoesNotContain("Class A", vMessage)
    End Sub
End Class
