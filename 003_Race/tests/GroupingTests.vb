''' <summary>
''' Events, classes, entries and race results written by hand, as the event and driver screens and
''' the race-running part would write them.
''' </summary>
Friend Module EntriesTestData

    ''' <summary>Event 1 with one class a count (IDs 1, 2, ...), each with that many drivers D1, D2, ...</summary>
    Public Function NewEvent(ParamArray pDrivers() As Integer) As CEvent
        ' Each argument adds one class and gives its driver count, so NewEvent(10, 5) makes Class
        ' A with ten drivers and Class B with five. The event object comes from StartRace, while
        ' its rows are written straight into Race.db, so the object and the tables must be kept in
        ' step by hand.
        Dim vEvent As CEvent = StartRace().mEvent
        vEvent.EventID = 1
        ' The event asks for one CP round, one QF round and one final round.
        Exec("INSERT INTO events (id, event_name, cp_race_count, qf_race_count, final_race_count) VALUES (1, 'Test', 1, 1, 1)")
        For i As Integer = 0 To pDrivers.Length - 1
            ' Chr(65 + i) names the classes Class A, Class B and so on in argument order. Every
            ' class starts with CP and QF heats of at most four, a Main A of ten and later mains
            ' of eight.
            Dim vClass As New CRaceClass With {.ID = i + 1, .EventId = 1, .ClassName = "Class " & Chr(65 + i), .CPHeatMaxSize = 4, .QFHeatMaxSize = 4,
                                               .FinalHeatMaxSizeA = 10, .FinalHeatMaxSize = 8}
            ' The class ID doubles as its run order. The grid orders stored are whatever a new
            ' CRaceClass holds, written as their integer values. Heat counts start at one until a
            ' grouping rewrites them.
            Exec("INSERT INTO classes (event_id, id, class_name, run_order, cp_heat_max_size, cp_grid_order, qf_heat_max_size, qf_grid_order, qf_point_num, " &
                 "final_heat_max_size_a, final_heat_max_size, final_grid_order, cp_heat_count, qf_heat_count, final_heat_count) VALUES (1, @p0, @p1, @p0, @p2, @p3, @p4, @p5, 0, @p6, @p7, @p8, 1, 1, 1)",
                 vClass.ID, vClass.ClassName, vClass.CPHeatMaxSize, CInt(vClass.CPGridOrder), vClass.QFHeatMaxSize, CInt(vClass.QFGridOrder),
                 vClass.FinalHeatMaxSizeA, vClass.FinalHeatMaxSize, CInt(vClass.FinalGridOrder))
            ' The class is added to the in-memory list too, so the CEvent returned matches the
            ' rows just inserted.
            vEvent.ClassList.Add(vClass)
            For n As Integer = 1 To pDrivers(i)
                ' Drivers are named D1 to Dn, with TP numbers from TpNo. Every round's order, heat
                ' and car start as 999, 'Heat 99' and 99 until a grouping writes them.
                Exec("INSERT INTO entries (event_id, class_id, tp_no, driver_name, cp_order, cp_heat, cp_car_no, qf_order, qf_heat, qf_car_no, final_order, final_heat, final_car_no) " &
                     "VALUES (1, @p0, @p1, @p2, 999, 'Heat 99', 99, 999, 'Heat 99', 99, 999, 'Heat 99', 99)", vClass.ID, TpNo(vClass.ID, n), "D" & n)
            Next
        Next
        Return vEvent
    End Function

    Public Function TpNo(pClassId As Integer, pDriver As Integer) As String
        ' TP numbers stay unique across classes while a class has fewer than 1000 drivers: class
        ' 1, driver 7 gives "1007", and class 2, driver 3 gives "2003".
        Return (pClassId * 1000 + pDriver).ToString
    End Function

    ''' <summary>One run of driver n of class 1 in round pRound, run pRoundNum.</summary>
    Public Sub AddSession(pRound As Integer, pRoundNum As Integer, pDriver As Integer, pBestLap As Double, Optional pCont3 As Double = 0, Optional pGLap As Double = 0,
                          Optional pLaps As Integer = 0, Optional pLapAdjust As Integer = 0, Optional pTime As Double = 0, Optional pTimeAdjust As Double = 0)
        ' Every session is written for event 1 and class 1, so only class 1 can get results here.
        ' In these tests round_cd 0 marks CP runs and 1 marks QF runs.
        Exec("INSERT INTO sessions (event_id, class_id, round_cd, round_num, tp_no, best_lap, cont3_best_lap, cont2_best_lap, laps, lap_adjust, session_time, time_adjust) " &
             "VALUES (1, 1, @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)", pRound, pRoundNum, TpNo(1, pDriver), pBestLap, pCont3, pGLap, pLaps, pLapAdjust, pTime, pTimeAdjust)
    End Sub

    Public Sub Exec(pSql As String, ParamArray pValues() As Object)
        ' Each call opens its own connection to Race.db in the working directory, so every
        ' statement is committed on its own.
        Using vConn As New Data.SQLite.SQLiteConnection("Data Source=Race.db"), vCmd As New Data.SQLite.SQLiteCommand(pSql, vConn)
            vConn.Open()
            For i As Integer = 0 To pValues.Length - 1
                ' Values bind by position, the first as @p0 and the second as @p1, so the SQL must
                ' name its parameters that way.
                vCmd.Parameters.AddWithValue("@p" & i, pValues(i))
            Next
            vCmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>One column of a query's rows, as text.</summary>
    Public Function Values(pSql As String, ParamArray pValues() As Object) As String()
        Using vConn As New Data.SQLite.SQLiteConnection("Data Source=Race.db"), vCmd As New Data.SQLite.SQLiteCommand(pSql, vConn)
            vConn.Open()
            For i As Integer = 0 To pValues.Length - 1
                vCmd.Parameters.AddWithValue("@p" & i, pValues(i))
            Next
            Dim vList As New List(Of String)
            Using vReader = vCmd.ExecuteReader()
                While vReader.Read()
                    ' Only the first column is read. A query with no rows gives an empty array,
                    ' which is what Assert.Empty checks.
                    vList.Add(vReader(0).ToString)
                End While
            End Using
            Return vList.ToArray
        End Using
    End Function

    ''' <summary>"heat/car/driver" of each row of a round grid, in the grid's order.</summary>
    Public Function GridRows(pTable As Data.DataTable, pPrefix As String) As String()
        ' pPrefix picks the round's columns: "cp" reads cp_heat and cp_car_no and gives rows such
        ' as "Heat 1/2/D9".
        Return pTable.Rows.Cast(Of Data.DataRow).Select(Function(r) r(pPrefix & "_heat").ToString & "/" & r(pPrefix & "_car_no").ToString & "/" & r("driver_name").ToString).ToArray
    End Function
End Module

Public Class GroupingTests
    Private ReadOnly Property Grouping As CGrouping
        Get
            ' The tests group through the CGrouping held by the main form, so they drive the same
            ' object it uses.
            Return Race.My.MyProject.Forms.FormMain.mGrouping
        End Get
    End Property

    <Fact>
    Public Sub CPGroupingByEntryOrderSplitsTenDriversIntoHeatsOf3_3_4()
        ' With heats of at most four, ten drivers need three heats, split 3, 3, 4, and Class B's
        ' five need two.
        Dim vEvent As CEvent = NewEvent(10, 5)
        Grouping.SetOrderType(CDecoder_Base.RoundCdType.rcCP, CRaceClass.GridOrder.Input)
        Grouping.GroupingCP()

        ' No class needed a fallback, because entry order is accepted for CP.
        Assert.Empty(Grouping.Fallbacks)
        ' UpdateCPDriverList fills DataTableCPDriverList, which GridRows reads next.
        vEvent.UpdateCPDriverList(1, 1)
        ' The first entries fill the last heat.
        Assert.Equal({"Heat 1/1/D8", "Heat 1/2/D9", "Heat 1/3/D10", "Heat 2/1/D5", "Heat 2/2/D6", "Heat 2/3/D7",
                      "Heat 3/1/D1", "Heat 3/2/D2", "Heat 3/3/D3", "Heat 3/4/D4"}, GridRows(vEvent.DataTableCPDriverList, "cp"))
        ' The heat counts the grouping stored are 3 for Class A and 2 for Class B.
        Assert.Equal({"3", "2"}, Values("SELECT cp_heat_count FROM classes ORDER BY id"))
    End Sub

    <Fact>
    Public Sub CPGroupingByRandomDrawGivesEachDriverOneOrderFrom1ToN()
        NewEvent(10)
        Grouping.SetOrderType(CDecoder_Base.RoundCdType.rcCP, CRaceClass.GridOrder.Random)
        Grouping.GroupingCP()

        ' Sorting by cp_order and comparing with 1 to 10 shows the draw left no duplicate and no
        ' gap, whatever order it chose.
        Dim vOrders As String() = Values("SELECT cp_order FROM entries ORDER BY cp_order")
        Assert.Equal(Enumerable.Range(1, 10).Select(Function(i) i.ToString), vOrders)
        ' Heat sizes are found by counting rows per cp_heat: three in Heat 1, three in Heat 2 and
        ' four in Heat 3.
        Assert.Equal({"3", "3", "4"}, Values("SELECT COUNT(*) FROM entries GROUP BY cp_heat ORDER BY cp_heat"))
        ' As with entry order, the driver drawn first takes car 1 of the last heat.
        Assert.Equal({"Heat 3/1"}, Values("SELECT cp_heat || '/' || cp_car_no FROM entries WHERE cp_order = 1"))
    End Sub

    <Fact>
    Public Sub QFGroupingSameOrderAsCPCopiesTheCPHeats()
        NewEvent(10)
        ' QF heats are raised to ten so that a copy of the CP heats can be told apart from a new
        ' grouping, which would put all ten drivers in one heat.
        Exec("UPDATE classes SET qf_heat_max_size = 10")
        Grouping.SetOrderType(CDecoder_Base.RoundCdType.rcCP, CRaceClass.GridOrder.Random)
        Grouping.GroupingCP()
        Grouping.SetOrderType(CDecoder_Base.RoundCdType.rcQF, CRaceClass.GridOrder.Untouched)
        Grouping.GroupingQF()

        ' The query would list any entry whose QF order, heat or car differs from its CP one.
        Assert.Empty(Values("SELECT id FROM entries WHERE qf_order <> cp_order OR qf_heat <> cp_heat OR qf_car_no <> cp_car_no"))
        ' Three heats remain even though ten would fit in one, so copying ignores the QF heat
        ' size.
        Assert.Equal({"3"}, Values("SELECT qf_heat_count FROM classes"))
    End Sub

    <Fact>
    Public Sub QFGroupingByBestLapRanksFromTheCPRuns()
        Dim vEvent As CEvent = NewEvent(5)
        ' A heat size of five puts all five drivers in one heat.
        Exec("UPDATE classes SET qf_heat_max_size = 5")
        Grouping.SetOrderType(CDecoder_Base.RoundCdType.rcQF, CRaceClass.GridOrder.BestLap)
        ' Each driver's best over both CP runs counts; D3 has no result and goes last.
        AddSession(0, 1, 1, 12.5)
        ' Traced: D1's best is 11.0 from its second run, then D4 10.9, D5 11.2 and D2 11.5, giving
        ' the grid D4, D1, D5, D2.
        AddSession(0, 2, 1, 11.0)
        AddSession(0, 1, 2, 11.5)
        AddSession(0, 1, 4, 10.9)
        AddSession(0, 2, 5, 11.2)
        ' Round code 1 is a QF run, so this faster lap must not count toward the QF seeding.
        AddSession(1, 1, 3, 9.0)
        Grouping.GroupingQF()

        vEvent.UpdateQFDriverList(1, 1)
        Assert.Equal({"Heat 1/1/D4", "Heat 1/2/D1", "Heat 1/3/D5", "Heat 1/4/D2", "Heat 1/5/D3"}, GridRows(vEvent.DataTableQFDriverList, "qf"))
    End Sub

    <Fact>
    Public Sub FinalGroupingFillsMainAWithItsSizeThenMainBAndC()
        ' With a Main A of ten and later mains of eight, twenty drivers go 10 to A, 8 to B and the
        ' last 2 to C.
        Dim vEvent As CEvent = NewEvent(20, 1)
        Grouping.SetOrderType(CDecoder_Base.RoundCdType.rcFinal, CRaceClass.GridOrder.Input)
        Grouping.GroupingFinal()

        ' Counting rows per final_heat, ordered by name, gives the sizes of Mains A, B and C.
        Assert.Equal({"10", "8", "2"}, Values("SELECT COUNT(*) FROM entries WHERE class_id = 1 GROUP BY final_heat ORDER BY final_heat"))
        ' A class whose entries all fit in Main A has that one main.
        Assert.Equal({"3", "1"}, Values("SELECT final_heat_count FROM classes ORDER BY id"))
        vEvent.UpdateFinalDriverList(1, 1)
        Dim vRows As String() = GridRows(vEvent.DataTableFinalDriverList, "final")
        ' Rows 0, 9, 10 and 19 are the first and last of Main A, the first of Main B and the last
        ' of Main C. Entry order fills Main A with D1 to D10, and car numbers restart at 1 in each
        ' main.
        Assert.Equal({"Main A/1/D1", "Main A/10/D10", "Main B/1/D11", "Main C/2/D20"}, {vRows(0), vRows(9), vRows(10), vRows(19)})
    End Sub

    <Fact>
    Public Sub UnsupportedSettingsFallBackToEntryOrderAndNameTheClass()
        Dim vEvent As CEvent = NewEvent(3, 3)
        ' The grid orders are written per class into the table rather than through SetOrderType,
        ' so only Class B asks for best lap in CP, which the test expects to fall back.
        Exec("UPDATE classes SET cp_grid_order = @p0 WHERE id = 2", CInt(CRaceClass.GridOrder.BestLap))
        Exec("UPDATE classes SET cp_grid_order = @p0 WHERE id = 1", CInt(CRaceClass.GridOrder.Input))
        Grouping.GroupingCP()
        ' Only Class B is reported, and the message text is compared exactly.
        Assert.Equal({"Class B (設定値=0, CPの組み分け設定が未対応)"}, Grouping.Fallbacks)
        ' Entry order for Class B is checked by cp_order matching each entry's id.
        Assert.Empty(Values("SELECT id FROM entries WHERE class_id = 2 AND cp_order <> id"))

        ' Same Order as CP with no CP round: the QF heats are made, not copied.
        vEvent.CPRaceCount = 0
        ' With no CP round to copy, both classes fall back. Three drivers in heats of two give two
        ' heats each.
        Exec("UPDATE classes SET qf_heat_max_size = 2")
        Grouping.SetOrderType(CDecoder_Base.RoundCdType.rcQF, CRaceClass.GridOrder.Untouched)
        Grouping.GroupingQF()
        ' There are two entries, one per class, so the CP fallback from above is no longer in the
        ' list after this grouping.
        Assert.Equal(2, Grouping.Fallbacks.Length)
        Assert.Equal({"2", "2"}, Values("SELECT qf_heat_count FROM classes ORDER BY id"))
    End Sub

    <Fact>
    Public Sub QFRegroupRanksByLapsAndTimeOfTheQFRuns()
        Dim vEvent As CEvent = NewEvent(4)
        ' The ranking kind is set through final_grid_order. With heats of two, the four drivers
        ' make two heats.
        Exec("UPDATE classes SET final_grid_order = @p0, qf_heat_max_size = 2", CInt(CRaceClass.GridOrder.LapAndTime))
        ' Adjusted: D1 20 laps, D2 21 laps in 301 s, D3 21 laps in 300 s; D4 has no run.
        AddSession(1, 1, 1, 0, pLaps:=21, pLapAdjust:=-1, pTime:=299000)
        ' Session time is in milliseconds and time_adjust is counted in whole seconds, so 300000
        ' plus 1 becomes 301 s.
        AddSession(1, 1, 2, 0, pLaps:=21, pTime:=300000, pTimeAdjust:=1)
        ' D3's second run beats its first and is the one that counts. More laps rank first and
        ' equal laps go by the shorter time, giving D3, D2, D1, then D4.
        AddSession(1, 1, 3, 0, pLaps:=20, pTime:=300000)
        AddSession(1, 2, 3, 0, pLaps:=21, pTime:=300000)
        Grouping.GroupingQFRe()

        vEvent.UpdateQFDriverList(1, 1)
        ' The top pair, D3 and D2, sit in the last heat, and the lowest two, D1 and D4, in Heat 1,
        ' the same way the CP groupings put the first entries last.
        Assert.Equal({"Heat 1/1/D1", "Heat 1/2/D4", "Heat 2/1/D3", "Heat 2/2/D2"}, GridRows(vEvent.DataTableQFDriverList, "qf"))
    End Sub

    <Fact>
    Public Sub FinalGroupingByPointsSumsTheCountedQFRounds()
        Dim vEvent As CEvent = NewEvent(3)
        ' Two QF rounds are run, and qf_point_num = 2 makes both of them count.
        vEvent.QFRaceCount = 2
        Exec("UPDATE classes SET final_grid_order = @p0, qf_point_num = 2", CInt(CRaceClass.GridOrder.PointBestLap))
        ' Round 1: D1 155, D2 153, D3 152 points; round 2: D2 155, D3 153, D1 152.
        AddSession(1, 1, 1, 30000)
        ' Best laps here are in milliseconds, and the lowest in a run scores most. The totals are
        ' D1 155 + 152 = 307, D2 153 + 155 = 308 and D3 152 + 153 = 305, so Main A runs D2, D1,
        ' D3.
        AddSession(1, 1, 2, 30500)
        AddSession(1, 1, 3, 31000)
        AddSession(1, 2, 2, 30000)
        AddSession(1, 2, 3, 30200)
        AddSession(1, 2, 1, 30400)
        Grouping.GroupingFinal()

        vEvent.UpdateFinalDriverList(1, 1)
        Assert.Equal({"Main A/1/D2", "Main A/2/D1", "Main A/3/D3"}, GridRows(vEvent.DataTableFinalDriverList, "final"))
    End Sub

    <Theory>
    <InlineData(0, "D1,D2,D3,D4")>
    <InlineData(1, "D2,D1,D3,D4")>
    <InlineData(2, "D3,D1,D2,D4")>
    Public Sub RankingReadsTheResultOfItsKind(pKind As Integer, pExpected As String)
        NewEvent(4)
        ' All three sessions are CP runs and D4 has none, so D4 is last in every case. Best lap
        ' (10, 11, 12) gives D1, D2, D3; cont3 (30.5, 29.0, 31.0) gives D2, D1, D3; and cont2 (50,
        ' 52, 49) gives D3, D1, D2.
        AddSession(0, 1, 1, 10.0, 30.5, 50.0)
        AddSession(0, 1, 2, 11.0, 29.0, 52.0)
        AddSession(0, 1, 3, 12.0, 31.0, 49.0)
        Select Case pKind
            Case 0
                Grouping.SetOrderBestLap(CDecoder_Base.RoundCdType.rcQF, 1)
            Case 1
                Grouping.SetOrderContBestLap(CDecoder_Base.RoundCdType.rcQF, 1)
            Case 2
                Grouping.SetOrderCont2BestLap(CDecoder_Base.RoundCdType.rcQF, 1)
        End Select

        ' The QF order written by the ranking is read back as driver names.
        Assert.Equal(pExpected, String.Join(",", Values("SELECT driver_name FROM entries ORDER BY qf_order")))
    End Sub
End Class
