''' <summary>The queries of events and classes (CEvent, CRaceClass).</summary>
Partial Public Class CDatabaseRead
    ''' <summary>
    ''' Only the columns for picking an event are read, in id order.
    ''' </summary>
    Public Function SelectEvents() As DataTable
        Return Query("SELECT id, event_name, first_date FROM events ORDER BY id")
    End Function
    Public Function SelectEvent(pEventId As Integer) As DataTable
        Return Query("SELECT * FROM events WHERE id = @p0", pEventId)
    End Function
    ''' <summary>
    ''' The new id is one past the highest: ids 1, 2 and 5 give 6, and an empty table gives 1
    ''' through IFNULL. After the highest event is deleted, its id is handed out again.
    ''' </summary>
    Public Function SelectNewEventId() As Integer
        Return CInt(Scalar("SELECT IFNULL(MAX(id), 0) + 1 FROM events"))
    End Function
    ''' <summary>The event's classes in running order, every column of the classes table.</summary>
    Public Function SelectClasses(pEventId As Integer) As DataTable
        Return Query("SELECT * FROM classes WHERE event_id = @p0 ORDER BY run_order, id", pEventId)
    End Function
    ''' <summary>
    ''' Gives 0 when the event has no classes.
    ''' </summary>
    Public Function SelectMaxClassId(pEventId As Integer) As Integer
        Return CInt(Scalar("SELECT IFNULL(MAX(id), 0) FROM classes WHERE event_id = @p0", pEventId))
    End Function
    ''' <summary>
    ''' Scalar gives Nothing when no class matches and DBNull when the name is NULL. Both become an
    ''' empty string.
    ''' </summary>
    Public Function SelectClassName(pEventId As Integer, pClassId As Integer) As String
        Dim vName As Object = Scalar("SELECT class_name FROM classes WHERE event_id = @p0 AND id = @p1", pEventId, pClassId)
        Return If(vName Is Nothing OrElse IsDBNull(vName), "", vName.ToString)
    End Function
    ''' <summary>
    ''' The columns are listed by name, so a column added to entries later does not appear in this
    ''' table.
    ''' </summary>
    Public Function SelectDriverList(pEventId As Integer, pClassId As Integer) As DataTable
        Return Query("SELECT id, event_id, class_id, tp_no, driver_name, driver_memo, driver_team, mail_add, cp_order, cp_heat, cp_car_no, " &
                     "qf_order, qf_heat, qf_car_no, final_order, final_heat, final_car_no FROM entries WHERE event_id = @p0 AND class_id = @p1 ORDER BY id",
                     pEventId, pClassId)
    End Function
End Class

Partial Public Class CDatabaseWrite
    ''' <summary>
    ''' ClassColumns has 30 names, and their positions must match the 30 values of ClassValues.
    ''' Positions 0 to 3 are event_id, id, class_name and run_order, and both InsertClass and
    ''' UpdateClass depend on that.
    ''' </summary>
    Private Const ClassColumns As String = "event_id, id, class_name, run_order, " &
        "cp_race_mode, cp_race_time, cp_race_type, cp_start_type, cp_heat_max_size, cp_heat_count, cp_grid_order, cp_point_num, " &
        "qf_race_mode, qf_race_time, qf_race_type, qf_start_type, qf_heat_max_size, qf_heat_count, qf_grid_order, qf_point_num, " &
        "final_race_mode, final_race_time, final_race_time_a, final_race_type, final_start_type, final_heat_max_size_a, final_heat_max_size, " &
        "final_heat_count, final_grid_order, final_point_num"

    ''' <summary>Writes the event row under its ID; a copied event's row is replaced by the edited values.</summary>
    Public Sub WriteEvent(pEvent As CEvent)
        ' INSERT OR REPLACE removes a row with the same id and inserts the new values. Because
        ' every column is listed, no old value survives. A first_date in yyyy-MM-dd form sorts
        ' correctly as text.
        Execute("INSERT OR REPLACE INTO events (id, event_name, first_date, event_dates, cp_race_count, qf_race_count, final_race_count) " &
                "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)", EventValues(pEvent))
    End Sub
    Public Sub UpdateEvent(pEvent As CEvent)
        Execute("UPDATE events SET event_name = @p1, first_date = @p2, event_dates = @p3, cp_race_count = @p4, qf_race_count = @p5, " &
                "final_race_count = @p6 WHERE id = @p0", EventValues(pEvent))
    End Sub
    Private Function EventValues(pEvent As CEvent) As Object()
        With pEvent
            Return { .EventID, .EventName, .Firstdate.ToString("yyyy-MM-dd"), .EventDates, .CPRaceCount, .QFRaceCount, .FinalRaceCount}
        End With
    End Function

    ''' <summary>Removes the event row and every row of the event in the tables that hold an event_id.</summary>
    Public Sub DeleteEvent(pEventId As Integer)
        ' TablesWith("event_id") finds every table holding that column; the events table is not
        ' among them, so its row is deleted last. Each DELETE runs on its own, outside a
        ' transaction.
        For Each vTable As String In TablesWith("event_id")
            Execute("DELETE FROM """ & vTable & """ WHERE event_id = @p0", pEventId)
        Next
        Execute("DELETE FROM events WHERE id = @p0", pEventId)
    End Sub

    ''' <summary>Copies the classes and entries of one event to another; entries get new ids.</summary>
    Public Sub CopyEventClassesAndEntries(pFromEventId As Integer, pToEventId As Integer)
        For Each vTable As String In {"classes", "entries"}
            Dim vColumns As New List(Of String)
            For Each vRow As DataRow In Query("SELECT name FROM pragma_table_info(@p0)", vTable).Rows
                If Not (vTable = "entries" AndAlso vRow("name").ToString = "id") Then vColumns.Add(vRow("name").ToString)
            Next
            ' Only event_id is replaced by @p0, the target event. Every other column is copied
            ' from the source row.
            Dim vSelect As String = String.Join(", ", vColumns.Select(Function(c) If(c = "event_id", "@p0", c)))
            Execute("INSERT INTO " & vTable & " (" & String.Join(", ", vColumns) & ") SELECT " & vSelect &
                    " FROM " & vTable & " WHERE event_id = @p1", pToEventId, pFromEventId)
        Next
    End Sub

    ''' <summary>
    ''' Names starting with "sqlite" are skipped, which drops internal tables such as
    ''' sqlite_sequence. A table is kept only when it has every requested column. For event_id and
    ''' class_id that gives entries, sessions, result_point, final_order and schedule, but not
    ''' classes, whose key column is id.
    ''' </summary>
    Private Function TablesWith(ParamArray pColumns() As String) As List(Of String)
        Dim vList As New List(Of String)
        For Each vRow As DataRow In Query("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%'").Rows
            Dim vTable As String = vRow("name").ToString
            Dim vCount As Integer = 0
            For Each vColumn As String In pColumns
                vCount += CInt(Scalar("SELECT COUNT(*) FROM pragma_table_info(@p0) WHERE name = @p1", vTable, vColumn))
            Next
            If vCount = pColumns.Length Then vList.Add(vTable)
        Next
        Return vList
    End Function

    ''' <summary>A new class runs last in its event.</summary>
    Public Sub InsertClass(pClass As CRaceClass)
        Dim vValues As Object() = ClassValues(pClass)
        ' Slot 3 (run_order) is replaced with one past the event's highest running order, or 1 for
        ' its first class.
        vValues(3) = Scalar("SELECT IFNULL(MAX(run_order), 0) + 1 FROM classes WHERE event_id = @p0", pClass.EventId)
        ' The placeholders @p0 to @p29 follow vValues by position, which matches ClassColumns.
        Execute("INSERT INTO classes (" & ClassColumns & ") VALUES (" &
                String.Join(", ", Enumerable.Range(0, vValues.Length).Select(Function(i) "@p" & i)) & ")", vValues)
    End Sub
    ''' <summary>Writes every setting of the class; its running order stays.</summary>
    Public Sub UpdateClass(pClass As CRaceClass)
        ' The settings start at position 4, and each keeps its position as the parameter number,
        ' for example "cp_race_mode = @p4". @p3 (run_order) is bound but never named in the SQL,
        ' which is how the running order stays.
        Dim vColumns As String() = ClassColumns.Split(","c).Select(Function(c) c.Trim).ToArray
        Dim vSets As New List(Of String)
        For i As Integer = 4 To vColumns.Length - 1
            vSets.Add(vColumns(i) & " = @p" & i)
        Next
        Execute("UPDATE classes SET class_name = @p2, " & String.Join(", ", vSets) & " WHERE event_id = @p0 AND id = @p1", ClassValues(pClass))
    End Sub
    ''' <summary>
    ''' The enum settings go in as integers via CInt. The 0 in slot 3 is only a placeholder for
    ''' run_order.
    ''' </summary>
    Private Function ClassValues(pClass As CRaceClass) As Object()
        With pClass
            Return { .EventId, .ID, .ClassName, 0,
                CInt(.CPRaceMode), .CPRaceTime, CInt(.CPRaceType), CInt(.CPStartType), .CPHeatMaxSize, .CPHeatCount, CInt(.CPGridOrder), .CPPointNumber,
                CInt(.QFRaceMode), .QFRaceTime, CInt(.QFRaceType), CInt(.QFStartType), .QFHeatMaxSize, .QFHeatCount, CInt(.QFGridOrder), .QFPointNumber,
                CInt(.FinalRaceMode), .FinalRaceTime, .FinalRaceTimeA, CInt(.FinalRaceType), CInt(.FinalStartType), .FinalHeatMaxSizeA, .FinalHeatMaxSize,
                .FinalHeatCount, CInt(.FinalGridOrder), .FinalPointNumber}
        End With
    End Function

    ''' <summary>Removes the class and every row of it (entries, results, ...) in the tables that hold event_id and class_id.</summary>
    Public Sub DeleteClass(pEventId As Integer, pId As Integer)
        ' Rows in every table holding both columns go first, then the class row itself, since
        ' classes has no class_id column.
        For Each vTable As String In TablesWith("event_id", "class_id")
            Execute("DELETE FROM """ & vTable & """ WHERE event_id = @p0 AND class_id = @p1", pEventId, pId)
        Next
        Execute("DELETE FROM classes WHERE event_id = @p0 AND id = @p1", pEventId, pId)
    End Sub

    ''' <summary>
    ''' A class at list position i gets run_order i + 1. Classes left out of the list keep their old
    ''' value, and each update runs without a transaction.
    ''' </summary>
    Public Sub UpdateClassOrder(pEventId As Integer, pClassIds As List(Of Integer))
        For i As Integer = 0 To pClassIds.Count - 1
            Execute("UPDATE classes SET run_order = @p0 WHERE event_id = @p1 AND id = @p2", i + 1, pEventId, pClassIds(i))
        Next
    End Sub
End Class
