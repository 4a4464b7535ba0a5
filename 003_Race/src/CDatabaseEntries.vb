''' <summary>The queries of grouping, heats and running order (CEvent's entry members).</summary>
Friend Module EntriesSql
    ''' <summary>The prefix of a round's columns: cp_..., qf_... or final_....</summary>
    Public Function RoundColumnPrefix(pRound As Integer) As String
        ' Every column name built from a round goes through here. Any round value other than the
        ' three codes throws before SQL is built; for example, rcQF gives "qf", which becomes
        ' qf_order or qf_heat.
        Select Case pRound
            Case CDecoder_Base.RoundCdType.rcCP
                Return "cp"
            Case CDecoder_Base.RoundCdType.rcQF
                Return "qf"
            Case CDecoder_Base.RoundCdType.rcFinal
                Return "final"
        End Select
        Throw New ArgumentOutOfRangeException(NameOf(pRound), pRound, "round")
    End Function

    ''' <summary>
    ''' Heat order by name length, then name: "Heat 2" before "Heat 10", "Main A" before "Main B",
    ''' and the ungrouped "Heat 99" after the mains.
    ''' </summary>
    Public Function HeatOrderSql(pColumn As String, Optional pDescending As Boolean = False) As String
        ' pColumn goes into the SQL as text, not as a parameter. Sorting by LENGTH first puts
        ' "Heat 2" (6 characters) before "Heat 10" (7), which plain text order would reverse. With
        ' pDescending, both keys are reversed.
        Dim vDir As String = If(pDescending, " DESC", "")
        Return "LENGTH(" & pColumn & ")" & vDir & ", " & pColumn & vDir
    End Function
End Module

Partial Public Class CDatabaseRead
    ''' <summary>
    ''' Only the rows are cleared, so a grid bound to pTable keeps the same table object and sees
    ''' the new rows.
    ''' </summary>
    Private Sub FillByQuery(pTable As DataTable, pSql As String, ParamArray pParams() As Object)
        pTable.Clear()
        Using vCmd = NewCommand(pSql, pParams), vReader = vCmd.ExecuteReader()
            pTable.Load(vReader)
        End Using
    End Sub

    Public Function SelectEntriesTable(pEventId As Integer, pClassId As Integer) As DataTable
        Return Query("SELECT * FROM entries WHERE event_id = @p0 AND class_id = @p1 ORDER BY id", pEventId, pClassId)
    End Function

    ''' <summary>
    ''' "X IS NULL" is 0 for a set value and 1 for NULL. Entries with orders 2, 1 and none therefore
    ''' come out as 1, 2, then the unordered ones by id.
    ''' </summary>
    Public Sub FillEntriesByOrderColumn(pTable As DataTable, pEventId As Integer, pClassId As Integer, pRound As Integer)
        Dim p As String = RoundColumnPrefix(pRound)
        FillByQuery(pTable, "SELECT * FROM entries WHERE event_id = @p0 AND class_id = @p1 ORDER BY " & p & "_order IS NULL, " & p & "_order, id", pEventId, pClassId)
    End Sub

    ''' <summary>
    ''' Entries sharing a driver name keep the order in which they were added.
    ''' </summary>
    Public Sub FillEntriesByNameOrder(pTable As DataTable, pEventId As Integer, pClassId As Integer)
        FillByQuery(pTable, "SELECT id, tp_no, driver_name, driver_memo, driver_team FROM entries WHERE event_id = @p0 AND class_id = @p1 ORDER BY driver_name, id",
             pEventId, pClassId)
    End Sub

    ''' <summary>
    ''' NULL heats drop out as well as empty ones, because NULL &lt;&gt; '' is not true in SQL.
    ''' </summary>
    Public Sub FillHeatNames(pTable As DataTable, pEventId As Integer, pClassId As Integer, pRound As Integer, pDescending As Boolean)
        Dim vCol As String = RoundColumnPrefix(pRound) & "_heat"
        FillByQuery(pTable, "SELECT DISTINCT " & vCol & " FROM entries WHERE event_id = @p0 AND class_id = @p1 AND " & vCol & " <> '' ORDER BY " & HeatOrderSql(vCol, pDescending),
             pEventId, pClassId)
    End Sub

    ''' <summary>
    ''' pHeat is matched exactly. SQLite sorts NULL first in ascending order, so entries with no car
    ''' number lead the heat.
    ''' </summary>
    Public Sub FillEntriesByHeat(pTable As DataTable, pEventId As Integer, pClassId As Integer, pRound As Integer, pHeat As String)
        Dim p As String = RoundColumnPrefix(pRound)
        FillByQuery(pTable, "SELECT id, tp_no, driver_name, driver_memo, driver_team, " & p & "_heat, " & p & "_car_no FROM entries " &
             "WHERE event_id = @p0 AND class_id = @p1 AND " & p & "_heat = @p2 ORDER BY " & p & "_car_no, id", pEventId, pClassId, pHeat)
    End Sub

    ''' <summary>The grid of a round tab: heat, car number and order, then the driver, in heat and car order.</summary>
    Public Sub FillRoundDriverList(pTable As DataTable, pEventId As Integer, pClassId As Integer, pRound As Integer)
        ' Entries whose heat is NULL or empty sort before all named heats, since their length is
        ' NULL or 0.
        Dim p As String = RoundColumnPrefix(pRound)
        FillByQuery(pTable, "SELECT id, event_id, class_id, " & p & "_heat, " & p & "_car_no, " & p & "_order, tp_no, driver_name, driver_memo, driver_team FROM entries " &
             "WHERE event_id = @p0 AND class_id = @p1 ORDER BY " & HeatOrderSql(p & "_heat") & ", " & p & "_car_no, id", pEventId, pClassId)
    End Sub

    ''' <summary>Heat and car of a round for the heat editor; an entry with none is in "Heat 99", car 99.</summary>
    Public Function SelectEntryHeatEditList(pEventId As Integer, pClassId As Integer, pRound As Integer) As DataTable
        ' NULLIF turns an empty heat into NULL, so both empty and missing heats show as "Heat 99",
        ' and a missing car number shows as 99. The ORDER BY still uses the raw columns.
        Dim p As String = RoundColumnPrefix(pRound)
        Return Query("SELECT id, driver_name, tp_no, COALESCE(NULLIF(" & p & "_heat, ''), 'Heat 99') AS heat, COALESCE(" & p & "_car_no, 99) AS car_no FROM entries " &
                     "WHERE event_id = @p0 AND class_id = @p1 ORDER BY " & HeatOrderSql(p & "_heat") & ", " & p & "_car_no, id", pEventId, pClassId)
    End Function

    ''' <summary>
    ''' The class's entries ranked by their best result over all runs of round pSrcRound: kind 0 best
    ''' lap, 1 best three consecutive laps, 2 G lap (each the lowest time), 3 most laps, then the
    ''' shortest time (adjustments included). Entries without a result follow in their order of that
    ''' round.
    ''' </summary>
    Public Function SelectEntryOrderRanking(pEventId As Integer, pClassId As Integer, pSrcRound As Integer, pKind As Integer) As DataTable
        ' vSessions ends a correlated subquery that ties each entry to its runs of round @p2 by
        ' event, class and transponder. For example, runs of 20 laps in 300000 ms and 20 laps in
        ' 298500 ms with time_adjust 2 compare as 300000 and 300500, so the first run is best.
        Dim vSessions As String = " FROM sessions s WHERE s.event_id = e.event_id AND s.class_id = e.class_id AND s.round_cd = @p2 AND s.tp_no = e.tp_no"
        Dim vResult As String
        Dim vOrder As String
        ' Kind 3 needs two subqueries with the same ORDER BY and LIMIT 1, so laps and time come
        ' from the same best run.
        If pKind = 3 Then
            Dim vBest As String = " ORDER BY " & AdjLaps & " DESC, " & AdjTime & " LIMIT 1)"
            vResult = "(SELECT " & AdjLaps & vSessions & vBest & " AS result_laps, (SELECT " & AdjTime & vSessions & vBest & " AS result"
            vOrder = "result IS NULL, result_laps DESC, result"
        Else
            ' Kind 1 reads cont3_best_lap and kind 2 cont2_best_lap. MIN skips NULLs and gives
            ' NULL for an entry with no runs, which "result IS NULL" sends to the end. A kind
            ' outside 0 to 3 indexes past this array and throws.
            Dim vColumn As String() = {"best_lap", "cont3_best_lap", "cont2_best_lap"}
            vResult = "(SELECT MIN(s." & vColumn(pKind) & ")" & vSessions & ") AS result"
            vOrder = "result IS NULL, result"
        End If
        ' Entries with equal results, and those with none, keep their order from the source round,
        ' then their id.
        Dim p As String = RoundColumnPrefix(pSrcRound)
        Return Query("SELECT e.id, " & vResult & " FROM entries e WHERE e.event_id = @p0 AND e.class_id = @p1 ORDER BY " & vOrder & ", e." & p & "_order, e.id",
                     pEventId, pClassId, pSrcRound)
    End Function

    ''' <summary>
    ''' Items come back column by column, and top to bottom within each column.
    ''' </summary>
    Public Function SelectFinalOrder(pEventId As Integer) As DataTable
        Return Query("SELECT class_id, heat_name, col, row FROM final_order WHERE event_id = @p0 ORDER BY col, row", pEventId)
    End Function
End Class

Partial Public Class CDatabaseWrite
    Public Sub UpdateClassHeatCount(pEventId As Integer, pClassId As Integer, pRound As Integer, pCount As Integer)
        Execute("UPDATE classes SET " & RoundColumnPrefix(pRound) & "_heat_count = @p0 WHERE event_id = @p1 AND id = @p2", pCount, pEventId, pClassId)
    End Sub

    ''' <summary>
    ''' There is no class filter, so the grid order is set for every class of the event at once.
    ''' </summary>
    Public Sub UpdateClassGridOrder(pEventId As Integer, pRound As Integer, pOrder As Integer)
        Execute("UPDATE classes SET " & RoundColumnPrefix(pRound) & "_grid_order = @p0 WHERE event_id = @p1", pOrder, pEventId)
    End Sub

    Public Sub CopyClassHeatCountFromCP(pEventId As Integer, pClassId As Integer)
        Execute("UPDATE classes SET qf_heat_count = cp_heat_count WHERE event_id = @p0 AND id = @p1", pEventId, pClassId)
    End Sub

    ''' <summary>
    ''' Every entry of the class gets its CP heat and car number as its QF values, including NULLs.
    ''' </summary>
    Public Sub CopyEntryHeatFromCP(pEventId As Integer, pClassId As Integer)
        Execute("UPDATE entries SET qf_heat = cp_heat, qf_car_no = cp_car_no WHERE event_id = @p0 AND class_id = @p1", pEventId, pClassId)
    End Sub

    ''' <summary>
    ''' The lists are matched by index, and pOrders must be at least as long as pIds. If an update
    ''' throws before Commit, disposing the transaction rolls back the updates of this batch.
    ''' </summary>
    Public Sub UpdateEntryOrderBatch(pRound As Integer, pIds As List(Of Integer), pOrders As List(Of Integer))
        Dim vSql As String = "UPDATE entries SET " & RoundColumnPrefix(pRound) & "_order = @p0 WHERE id = @p1"
        Using vTx = mConn.BeginTransaction()
            For i As Integer = 0 To pIds.Count - 1
                Execute(vSql, pOrders(i), pIds(i))
            Next
            vTx.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' All three lists are read at the same index as pIds, so pHeats and pCarNos must be at least
    ''' as long.
    ''' </summary>
    Public Sub UpdateEntryHeatBatch(pRound As Integer, pIds As List(Of Integer), pHeats As List(Of String), pCarNos As List(Of Integer))
        Dim p As String = RoundColumnPrefix(pRound)
        Dim vSql As String = "UPDATE entries SET " & p & "_heat = @p0, " & p & "_car_no = @p1 WHERE id = @p2"
        Using vTx = mConn.BeginTransaction()
            For i As Integer = 0 To pIds.Count - 1
                Execute(vSql, pHeats(i), pCarNos(i), pIds(i))
            Next
            vTx.Commit()
        End Using
    End Sub

    ''' <summary>Replaces the event's final order with the given items (class, heat, Col, Row).</summary>
    Public Sub ReplaceFinalOrder(pEventId As Integer, pItems As List(Of CRunSeqItem))
        ' The delete and the inserts commit together. Other connections see either the old order
        ' or the new one, and an empty list leaves the event with no final order.
        Using vTx = mConn.BeginTransaction()
            Execute("DELETE FROM final_order WHERE event_id = @p0", pEventId)
            For Each vItem As CRunSeqItem In pItems
                Execute("INSERT INTO final_order (event_id, class_id, heat_name, col, row) VALUES (@p0, @p1, @p2, @p3, @p4)",
                        pEventId, vItem.ClassID, vItem.HeatName, vItem.Col, vItem.Row)
            Next
            vTx.Commit()
        End Using
    End Sub
End Class
