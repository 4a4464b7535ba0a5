''' <summary>
''' The reads of entries, suggestions, results and the schedule. Times in sessions are kept in
''' milliseconds (time_adjust in seconds); the result tables show them in seconds.
''' </summary>
Partial Public Class CDatabaseRead
    Private Const SessionsOfRound As String = "s.event_id = @p0 AND s.class_id = @p1 AND s.round_cd = @p2"
    Private Const AdjLaps As String = "(s.laps + s.lap_adjust)"
    Private Const AdjTime As String = "(s.session_time + s.time_adjust * 1000)"

    Public Function SelectEntryById(pId As Integer) As DataTable
        Return Query("SELECT * FROM entries WHERE id = @p0", pId)
    End Function

    Public Function SelectEntry(pEventId As Integer, pClassId As Integer, pTpNo As String) As DataTable
        Return Query("SELECT * FROM entries WHERE event_id = @p0 AND class_id = @p1 AND tp_no = @p2", pEventId, pClassId, pTpNo)
    End Function

    Public Function SelectEntries(pEventId As Integer, pClassId As Integer) As DataTable
        Return Query("SELECT * FROM entries WHERE event_id = @p0 AND class_id = @p1 ORDER BY id", pEventId, pClassId)
    End Function

    ''' <summary>
    ''' The distinct drivers of all events. Each non-empty string must be part of its field
    ''' (letter case aside); empty ones match all. hidden is 1 for a hidden candidate.
    ''' </summary>
    Public Function SuggestDrivers(pTpNo As String, pDriverName As String, pDriverSub As String, pDriverTeam As String, pHideDeleted As Boolean) As DataTable
        Return Query("SELECT e.tp_no, e.driver_name, e.driver_memo, e.driver_team, " &
                     "CASE WHEN h.tp_no IS NULL THEN 0 ELSE 1 END AS hidden " &
                     "FROM (SELECT DISTINCT tp_no, driver_name, driver_memo, driver_team FROM entries) e " &
                     "LEFT JOIN suggest_hide h ON h.tp_no = e.tp_no AND h.driver_name = e.driver_name " &
                     "AND h.driver_memo = e.driver_memo AND h.driver_team = e.driver_team " &
                     "WHERE instr(lower(e.tp_no), lower(@p0)) > 0 AND instr(lower(e.driver_name), lower(@p1)) > 0 " &
                     "AND instr(lower(e.driver_memo), lower(@p2)) > 0 AND instr(lower(e.driver_team), lower(@p3)) > 0 " &
                     "AND (@p4 = 0 OR h.tp_no IS NULL) ORDER BY e.driver_name, e.tp_no",
                     If(pTpNo, ""), If(pDriverName, ""), If(pDriverSub, ""), If(pDriverTeam, ""), If(pHideDeleted, 1, 0))
    End Function

    ''' <summary>
    ''' One round's runs in finishing order: kind 0 by best lap, 1 by G lap (cont2_best_lap),
    ''' 2 by adjusted laps then adjusted time. Kinds 0 and 1 leave out runs without that time.
    ''' </summary>
    Public Function SelectSessionsByRound(pEventId As Integer, pClassId As Integer, pRoundCd As Integer, pRoundNum As Integer, pKind As Integer) As DataTable
        Dim vWhere As String
        Select Case pKind
            Case 0
                vWhere = " AND s.best_lap IS NOT NULL ORDER BY s.best_lap, s.id"
            Case 1
                vWhere = " AND s.cont2_best_lap IS NOT NULL ORDER BY s.cont2_best_lap, s.id"
            Case Else
                vWhere = " ORDER BY " & AdjLaps & " DESC, " & AdjTime & ", s.id"
        End Select
        Return Query("SELECT s.* FROM sessions s WHERE " & SessionsOfRound & " AND s.round_num = @p3" & vWhere,
                     pEventId, pClassId, pRoundCd, pRoundNum)
    End Function

    ''' <summary>The ORDER BY of a result table for CResult's sort kinds (0 best lap, 1 Cont3, 2 G lap, 3 laps and time).</summary>
    Private Shared Function ResultOrder(pSortKind As Integer) As String
        Select Case pSortKind
            Case 1
                Return """Cont3"" IS NULL, ""Cont3"""
            Case 2
                Return """GLap"" IS NULL, ""GLap"""
            Case 3
                Return """Laps"" IS NULL, ""Laps"" DESC, RaceMs"
            Case Else
                Return """Best Lap"" IS NULL, ""Best Lap"""
        End Select
    End Function

    Private Const TimeText As String = "printf('%02d:%06.3f', CAST({0} AS INTEGER) / 60000, (CAST({0} AS INTEGER) % 60000) / 1000.0)"

    ''' <summary>
    ''' A result table that CResult fills in (Pos, the Diff columns): loaded without the keys and
    ''' read-only marks the reader reports for joined and computed columns.
    ''' </summary>
    Private Function ResultQuery(pSql As String, ParamArray pParams() As Object) As DataTable
        Dim vSet As New DataSet With {.EnforceConstraints = False}
        Dim vTable As DataTable = vSet.Tables.Add()
        Using vCmd = NewCommand(pSql, pParams), vReader = vCmd.ExecuteReader()
            vTable.Load(vReader)
        End Using
        vTable.Constraints.Clear()
        vSet.Tables.Remove(vTable)
        For Each vCol As DataColumn In vTable.Columns
            vCol.ReadOnly = False
            vCol.AllowDBNull = True
        Next
        Return vTable
    End Function

    ''' <summary>
    ''' One row a run of the round, with the driver's entry. Finals (round code 2) come grouped by
    ''' heat, the others in one overall order.
    ''' </summary>
    Public Function SelectResultByRound(pEventId As Integer, pClassId As Integer, pRoundCd As Integer, pRoundNum As Integer, pSortKind As Integer) As DataTable
        Dim vOrder As String = ResultOrder(pSortKind)
        If pRoundCd = CDecoder_Base.RoundCdType.rcFinal Then vOrder = "heat, " & vOrder
        Return ResultQuery("SELECT '' AS Pos, s.heat AS heat, IFNULL(e.driver_name, '') AS Name, s.tp_no AS TpNo, " &
                           "IFNULL(e.driver_team, '') AS Team, " & AdjLaps & " AS Laps, " & String.Format(TimeText, AdjTime) & " AS ""Race Time"", " &
                           "s.best_lap / 1000.0 AS ""Best Lap"", s.cont3_best_lap / 1000.0 AS Cont3, s.cont2_best_lap / 1000.0 AS GLap, " &
                           "'' AS DiffB, '' AS DiffC, '' AS DiffG, " & AdjTime & " AS RaceMs " &
                           "FROM sessions s LEFT JOIN entries e ON e.event_id = s.event_id AND e.class_id = s.class_id AND e.tp_no = s.tp_no " &
                           "WHERE " & SessionsOfRound & " AND s.round_num = @p3 ORDER BY " & vOrder & ", s.id",
                           pEventId, pClassId, pRoundCd, pRoundNum)
    End Function

    ''' <summary>
    ''' One row a driver over all runs of the round code: the best of each measure and the round it
    ''' came in (RB best lap, RC Cont3, RG G lap, RT laps and time).
    ''' </summary>
    Public Function SelectResultTotal(pEventId As Integer, pClassId As Integer, pRoundCd As Integer, pSortKind As Integer) As DataTable
        Dim vBest As String = "(SELECT {0} FROM sessions s WHERE " & SessionsOfRound & " AND s.tp_no = d.tp_no {1} ORDER BY {2}, s.round_num LIMIT 1)"
        Dim vRunOrder As String = AdjLaps & " DESC, " & AdjTime
        Return ResultQuery("SELECT '' AS Pos, IFNULL(e.driver_name, '') AS Name, d.tp_no AS TpNo, IFNULL(e.driver_team, '') AS Team, " &
                           String.Format(vBest, AdjLaps, "", vRunOrder) & " AS Laps, " &
                           String.Format(vBest, String.Format(TimeText, AdjTime), "", vRunOrder) & " AS ""Race Time"", " &
                           String.Format(vBest, AdjTime, "", vRunOrder) & " AS RaceMs, " &
                           String.Format(vBest, "s.round_num", "", vRunOrder) & " AS RT, " &
                           "d.b / 1000.0 AS ""Best Lap"", " & String.Format(vBest, "s.round_num", "AND s.best_lap IS NOT NULL", "s.best_lap") & " AS RB, " &
                           "d.c / 1000.0 AS Cont3, " & String.Format(vBest, "s.round_num", "AND s.cont3_best_lap IS NOT NULL", "s.cont3_best_lap") & " AS RC, " &
                           "d.g / 1000.0 AS GLap, " & String.Format(vBest, "s.round_num", "AND s.cont2_best_lap IS NOT NULL", "s.cont2_best_lap") & " AS RG, " &
                           "'' AS DiffB, '' AS DiffC, '' AS DiffG " &
                           "FROM (SELECT s.tp_no, MIN(s.best_lap) AS b, MIN(s.cont3_best_lap) AS c, MIN(s.cont2_best_lap) AS g " &
                           "FROM sessions s WHERE " & SessionsOfRound & " GROUP BY s.tp_no) d " &
                           "LEFT JOIN entries e ON e.event_id = @p0 AND e.class_id = @p1 AND e.tp_no = d.tp_no " &
                           "ORDER BY " & ResultOrder(pSortKind) & ", d.tp_no",
                           pEventId, pClassId, pRoundCd)
    End Function

    ''' <summary>
    ''' The stored point summary of a round code, ranked by the total of the pERoundCount best
    ''' rounds, then by the counting rounds' laps and times, best first. Columns: id (the entry's),
    ''' Pos, Name, TpNo, Team, Total1.., Point1.., valid_point1.., Laps, BestTime and Rnd (the best
    ''' round). Laps are 1 a run in kinds 0 and 1, so this one order serves the three kinds.
    ''' </summary>
    Public Function SelectResultPoint(pEventId As Integer, pClassId As Integer, pRoundCd As Integer, pERoundCount As Integer, pKind As Integer) As DataTable
        Dim vCols As New Text.StringBuilder
        Dim vOrder As New Text.StringBuilder("MAX(CASE WHEN p.idx = @p3 THEN p.total_point END) DESC")
        For i As Integer = 1 To PointResult.MaxRound
            vCols.AppendFormat("MAX(CASE WHEN p.idx = {0} THEN p.total_point END) AS Total{0}, ", i)
            vCols.AppendFormat("MAX(CASE WHEN p.idx = {0} THEN p.point END) AS Point{0}, ", i)
            vCols.AppendFormat("MAX(CASE WHEN p.idx = {0} THEN p.valid_point END) AS valid_point{0}, ", i)
            If i <= pERoundCount Then
                vOrder.AppendFormat(", MAX(CASE WHEN p.idx = {0} THEN p.best_laps END) DESC", i)
                vOrder.AppendFormat(", MAX(CASE WHEN p.idx = {0} THEN p.best_race_time END)", i)
            End If
        Next
        Dim vBestTime As String = String.Format("printf('%02d:%02d:%06.3f', {0} / 3600000, {0} % 3600000 / 60000, {0} % 60000 / 1000.0)",
                                             "MAX(CASE WHEN p.idx = 1 THEN p.best_race_time END)")
        Return ResultQuery("SELECT e.id AS id, 0 AS Pos, e.driver_name AS Name, e.tp_no AS TpNo, e.driver_team AS Team, " & vCols.ToString &
                           "MAX(CASE WHEN p.idx = 1 THEN p.best_laps END) AS Laps, " & vBestTime & " AS BestTime, " &
                           "MAX(CASE WHEN p.idx = 1 THEN p.best_round END) AS Rnd " &
                           "FROM result_point p JOIN entries e ON e.event_id = p.event_id AND e.class_id = p.class_id AND e.tp_no = p.tp_no " &
                           "WHERE p.event_id = @p0 AND p.class_id = @p1 AND p.round_cd = @p2 " &
                           "GROUP BY e.id ORDER BY " & vOrder.ToString & ", e.id",
                           pEventId, pClassId, pRoundCd, pERoundCount)
    End Function

    Public Function SelectScheduleConf(pEventId As Integer) As DataTable
        Return Query("SELECT interchange_min, event_fingerprint FROM schedule_conf WHERE event_id = @p0", pEventId)
    End Function

    Public Function SelectSchedule(pEventId As Integer) As DataTable
        Return Query("SELECT row_type, round_cd, round_num, class_id, heat, disp_name, duration_min, start_time FROM schedule " &
                     "WHERE event_id = @p0 ORDER BY seq", pEventId)
    End Function
End Class
