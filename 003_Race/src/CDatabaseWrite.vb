''' <summary>The writes of entries, suggestion hides, point results and the schedule.</summary>
Partial Public Class CDatabaseWrite
    ''' <summary>Returns the new row's id.</summary>
    Public Function InsertEntry(pEventId As Integer, pClassId As Integer, pTpNo As String, pDriverName As String, pDriverSub As String, pDriverTeam As String,
                                pCPOrder As Integer, pCPHeat As String, pCPCarNo As Integer, pQFOrder As Integer, pQFHeat As String, pQFCarNo As Integer,
                                pFinalOrder As Integer, pFinalHeat As String, pFinalCarNo As Integer) As Integer
        ' The fifteen values bind by position to @p0 to @p14, so their order must match the column
        ' list; pDriverSub is stored in the driver_memo column.
        Execute("INSERT INTO entries (event_id, class_id, tp_no, driver_name, driver_memo, driver_team, cp_order, cp_heat, cp_car_no, " &
                "qf_order, qf_heat, qf_car_no, final_order, final_heat, final_car_no) " &
                "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14)",
                pEventId, pClassId, pTpNo, pDriverName, pDriverSub, pDriverTeam, pCPOrder, pCPHeat, pCPCarNo,
                pQFOrder, pQFHeat, pQFCarNo, pFinalOrder, pFinalHeat, pFinalCarNo)
        ' SQLite's last_insert_rowid gives the rowid of the latest insert on this connection, so
        ' it must be read right after the INSERT above; any insert in between on the same
        ' connection would change the id returned.
        Return CInt(Scalar("SELECT last_insert_rowid()"))
    End Function

    Public Sub UpdateEntry(pDriver As CRaceDriver)
        ' Every column is overwritten from the driver object, so it must carry all fields,
        ' including the three rounds' order, heat and car number, not just the changed ones.
        With pDriver
            ' .ID is passed first so it binds to @p0 in the WHERE clause, and the SET values take
            ' @p1 to @p15; an id with no row updates nothing.
            Execute("UPDATE entries SET event_id = @p1, class_id = @p2, tp_no = @p3, driver_name = @p4, driver_memo = @p5, driver_team = @p6, " &
                    "cp_order = @p7, cp_heat = @p8, cp_car_no = @p9, qf_order = @p10, qf_heat = @p11, qf_car_no = @p12, " &
                    "final_order = @p13, final_heat = @p14, final_car_no = @p15 WHERE id = @p0",
                    .ID, .EventID, .ClassID, .TpNo, .DriverName, .DriverSub, .DriverTeam, .CPOrder, .CPHeat, .CPCarNo,
                    .QFOrder, .QFHeat, .QFCarNo, .FinalOrder, .FinalHeat, .FinalCarNo)
        End With
    End Sub

    Public Sub DeleteEntry(pId As Integer)
        Execute("DELETE FROM entries WHERE id = @p0", pId)
    End Sub

    ''' <summary>
    ''' Clears one class of one event only; entries of the event's other classes stay.
    ''' </summary>
    Public Sub DeleteEntriesByClass(pEventId As Integer, pClassId As Integer)
        Execute("DELETE FROM entries WHERE event_id = @p0 AND class_id = @p1", pEventId, pClassId)
    End Sub

    Public Sub InsertSuggestHide(pTpNo As String, pDriverName As String, pDriverSub As String, pDriverTeam As String)
        ' If the table's constraints reject the row as a duplicate, OR IGNORE skips it without
        ' raising an error.
        Execute("INSERT OR IGNORE INTO suggest_hide (tp_no, driver_name, driver_memo, driver_team) VALUES (@p0, @p1, @p2, @p3)",
                pTpNo, pDriverName, pDriverSub, pDriverTeam)
    End Sub

    Public Sub DeleteSuggestHide(pTpNo As String, pDriverName As String, pDriverSub As String, pDriverTeam As String)
        ' A row is removed only when all four columns match exactly; pDriverSub is compared with
        ' driver_memo, as InsertSuggestHide stored it.
        Execute("DELETE FROM suggest_hide WHERE tp_no = @p0 AND driver_name = @p1 AND driver_memo = @p2 AND driver_team = @p3",
                pTpNo, pDriverName, pDriverSub, pDriverTeam)
    End Sub

    ''' <summary>Each driver's summary becomes one row per array index 1 to PointResult.MaxRound.</summary>
    Public Sub InsertResultPointBatch(pList As List(Of PointResult))
        ' All rows go in under one transaction, committed only after the last one; if an insert
        ' throws, Commit is never reached and the Using block disposes the uncommitted
        ' transaction.
        Using vTran = mConn.BeginTransaction()
            For Each vResult In pList
                ' Index 0 of the per-round arrays is never written; each driver gives MaxRound
                ' rows, e.g. MaxRound 3 and 10 drivers give 30 rows with idx 1, 2, 3.
                For i As Integer = 1 To PointResult.MaxRound
                    Execute("INSERT INTO result_point (event_id, class_id, round_cd, tp_no, idx, point, laps, race_time, valid_point, " &
                            "total_point, best_round, best_laps, best_race_time) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12)",
                            vResult.EventID, vResult.ClassID, vResult.RoundCd, vResult.TpN, i, vResult.Point(i), vResult.Laps(i), vResult.RaceTime(i),
                            vResult.ValidPoint(i), vResult.TotalPoint(i), vResult.BestRound(i), vResult.BestLaps(i), vResult.BestRaceTime(i))
                Next
            Next
            vTran.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' InsertResultPointBatch only adds rows, so this is how a class's earlier point rows for a
    ''' round are cleared before they are written again.
    ''' </summary>
    Public Sub DeleteResultPoint(pEventId As Integer, pClassId As Integer, pRoundCd As Integer)
        Execute("DELETE FROM result_point WHERE event_id = @p0 AND class_id = @p1 AND round_cd = @p2", pEventId, pClassId, pRoundCd)
    End Sub

    ''' <summary>The event's rows are replaced by the given ones, in their order.</summary>
    Public Sub ReplaceSchedule(pEventId As Integer, pRowTypes As List(Of Integer), pRoundCds As List(Of Integer), pRoundNums As List(Of Integer), pClassIds As List(Of Integer),
                               pHeats As List(Of String), pDispNames As List(Of String), pDurations As List(Of Integer), pStartTimes As List(Of String))
        ' The delete and the inserts share one transaction, so a failure part way leaves the
        ' event's old schedule uncommitted-over rather than half replaced.
        Using vTran = mConn.BeginTransaction()
            Execute("DELETE FROM schedule WHERE event_id = @p0", pEventId)
            ' pRowTypes sets the row count; every other list needs at least as many items, or the
            ' index throws before Commit.
            For i As Integer = 0 To pRowTypes.Count - 1
                ' seq is the 0-based list position, e.g. the third item is stored with seq 2,
                ' which is what keeps the given order.
                Execute("INSERT INTO schedule (event_id, seq, row_type, round_cd, round_num, class_id, heat, disp_name, duration_min, start_time) " &
                        "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)",
                        pEventId, i, pRowTypes(i), pRoundCds(i), pRoundNums(i), pClassIds(i), pHeats(i), pDispNames(i), pDurations(i), pStartTimes(i))
            Next
            vTran.Commit()
        End Using
    End Sub

    Public Sub UpsertScheduleConf(pEventId As Integer, pInterchangeMin As Integer, pFingerprint As String)
        ' When the table's key already holds a row for the event, OR REPLACE replaces it, so one
        ' call both creates and updates the event's schedule settings.
        Execute("INSERT OR REPLACE INTO schedule_conf (event_id, interchange_min, event_fingerprint) VALUES (@p0, @p1, @p2)",
                pEventId, pInterchangeMin, pFingerprint)
    End Sub
End Class
