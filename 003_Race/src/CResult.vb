' Builds race result tables for display, and computes championship points per entrant and stores
' them in the database. The round summary and the round-total summary each fetch a table through
' FormMain.mDecoder.mDB_UI_ReadOnly and replace the matching backing field. They then fill that
' table's Pos and gap columns in place, so the read-only properties show filled data only after
' the summary call. The three PointSummaryResult methods share one flow: one PointResult per
' entry, points per round taken from the session order, best-N totals and counted rounds, then a
' single batch insert through mDB_PassData. The SelectResultPoint methods read the stored points
' back into the third table and number its rows, while PersonalResult and its comparers order one
' entrant's rounds when the counted ones are picked.
Option Explicit On

Public Class CResult

#Region " Propertys "
    ''' <summary>
    ''' Reassigned by SummaryResultByRound rather than refilled, so a reference taken from the
    ''' property before that call keeps pointing at the earlier table.
    ''' </summary>
    Private _dataTableResult As New DataTable
    ReadOnly Property DataTableResult As DataTable
        Get
            Return _dataTableResult
        End Get
    End Property

    ''' <summary>
    ''' Reassigned by SummaryResultByRoundTotal in the same way as the round table.
    ''' </summary>
    Private _dataTableResultTotal As New DataTable
    ReadOnly Property DataTableResultTotal As DataTable
        Get
            Return _dataTableResultTotal
        End Get
    End Property

    ''' <summary>
    ''' Reassigned by each SelectResultPoint method before SetResultPointPos numbers its rows.
    ''' </summary>
    Private _dataTableResultTotalPoint As New DataTable
    ReadOnly Property DataTableResultTotalPoint As DataTable
        Get
            Return _dataTableResultTotalPoint
        End Get
    End Property
#End Region


    ''' <summary>
    ''' ラウンドの結果
    ''' </summary>
    Public Sub SummaryResultByRound(ByVal pEventID As Integer _
                                    , ByVal pClassID As Integer _
                                    , ByVal pRoundCD As Integer _
                                    , ByVal pRoundNum As Integer _
                                    , ByVal pRaceType As CRaceClass.RaceType)

        ' The database query uses this kind to choose its row order, and every Pos and gap value
        ' below depends on that order.
        Dim _sortKind As Integer = SortKindOf(pRaceType)
        '--- 結果読み込み
        _dataTableResult = FormMain.mDecoder.mDB_UI_ReadOnly.SelectResultByRound(pEventID, pClassID, pRoundCD, pRoundNum, _sortKind)

        With _dataTableResult

            ' Finals show positions within each heat instead of overall places.
            If pRoundCD = CDecoder_Base.RoundCdType.rcFinal Then

#Region " PreRoundでheatを算出 "
                ' The counter restarts whenever the heat value changes, so the rows must arrive
                ' grouped by heat; a heat that shows up again after another heat starts counting
                ' from 1 again.
                Dim _heatCount As Integer = 0
                Dim _heat As String = ""
                For i As Integer = 0 To .Rows.Count - 1

                    If Not IsDBNull(.Rows(i)("heat")) Then
                        ' Compares the raw column value with the last heat seen; the first
                        ' non-null row always differs from the empty start value and opens a
                        ' group.
                        If Not (.Rows(i)("heat") = _heat) Then
                            _heat = CStr(.Rows(i)("heat"))
                            _heatCount = 0
                        End If
                        _heatCount += 1
                        ' Pos is the heat's last character followed by the place within that heat,
                        ' e.g. heats A, A, B in that order give A1, A2 and B1.
                        .Rows(i)("Pos") = _heat.Substring(_heat.Length - 1) & _heatCount.ToString
                    Else
                        ' A row without a heat gets an empty Pos and leaves the heat group and
                        ' counter untouched, so counting carries on across it.
                        .Rows(i)("Pos") = ""
                    End If
                Next
#End Region

            Else
                '--- 順位 
                For i As Integer = 0 To .Rows.Count - 1
                    ' Outside finals the position is the row index plus one, taken straight from
                    ' the query order.
                    .Rows(i)("Pos") = (i + 1).ToString
                Next
            End If

            '--- Best LapとTime from best lap の差
            For i As Integer = 1 To .Rows.Count - 1
                ' Gaps are measured against row 0, the leader, which is why the loop starts at 1
                ' and row 0's gap columns stay as loaded; a gap is written only when both values
                ' are present.
                If Not IsDBNull(.Rows(i)("Best Lap")) And Not IsDBNull(.Rows(0)("Best Lap")) Then
                    ' Gap with three decimals, e.g. 12.345 against a leader's 12.000 gives
                    ' "0.345"; ToString uses the current culture's decimal separator.
                    .Rows(i)("DiffB") = (CDbl(.Rows(i)("Best Lap")) - CDbl(.Rows(0)("Best Lap"))).ToString("0.000")
                End If
                '--- Best LapとTime from best lap の差 - Cont3
                If Not IsDBNull(.Rows(i)("Cont3")) And Not IsDBNull(.Rows(0)("Cont3")) Then
                    ' Same leader gap for the Cont3 column, written into DiffC.
                    .Rows(i)("DiffC") = (CDbl(.Rows(i)("Cont3")) - CDbl(.Rows(0)("Cont3"))).ToString("0.000")
                End If
                '--- Best LapとTime from best lap の差 - GLap
                If Not IsDBNull(.Rows(i)("GLap")) And Not IsDBNull(.Rows(0)("GLap")) Then
                    ' Same leader gap for the GLap column, written into DiffG.
                    .Rows(i)("DiffG") = (CDbl(.Rows(i)("GLap")) - CDbl(.Rows(0)("GLap"))).ToString("0.000")
                End If
            Next

        End With
    End Sub

    ''' <summary>
    ''' レースの指定でSortキー
    ''' </summary>
    ''' <param name="pRaceType">レースタイプ</param>
    ''' <returns>Sortキー</returns>
    Private Function SortKindOf(ByVal pRaceType As CRaceClass.RaceType) As Integer

        ' Maps the race type to the sort kind the result queries take; any type not listed falls
        ' back to 0, the same as BestLap.
        Select Case pRaceType
            Case CRaceClass.RaceType.BestLap
                Return 0
            Case CRaceClass.RaceType.CBest3Lap
                Return 1
            Case CRaceClass.RaceType.GLap
                Return 2
            Case CRaceClass.RaceType.LapAndTime
                Return 3
            Case Else
                Return 0

        End Select

    End Function

    ''' <summary>
    ''' ラウンドのトータル
    ''' </summary>
    Public Sub SummaryResultByRoundTotal(ByVal pEventID As Integer _
                                         , ByVal pClassID As Integer _
                                         , ByVal pRoundCD As Integer _
                                         , ByVal pRaceType As CRaceClass.RaceType)

        ' Same sort kind as the round summary, so for a given race type both tables rank entrants
        ' by the same rule.
        Dim _sortKind As Integer = SortKindOf(pRaceType)
        '--- 結果読み込み
        _dataTableResultTotal = FormMain.mDecoder.mDB_UI_ReadOnly.SelectResultTotal(pEventID, pClassID, pRoundCD, _sortKind)

        With _dataTableResultTotal
            '--- 順位 
            For i As Integer = 0 To .Rows.Count - 1
                ' Totals have no heat handling: positions follow the query order even for finals.
                .Rows(i)("Pos") = (i + 1).ToString
            Next

            '--- Best LapとTime from best lap の差
            For i As Integer = 1 To .Rows.Count - 1
                ' Leader gaps as in the round summary, each measured against row 0.
                If Not IsDBNull(.Rows(i)("Best Lap")) And Not IsDBNull(.Rows(0)("Best Lap")) Then
                    .Rows(i)("DiffB") = (CDbl(.Rows(i)("Best Lap")) - CDbl(.Rows(0)("Best Lap"))).ToString("0.000")
                End If
                '--- Best LapとTime from best lap の差 - Cont3
                If Not IsDBNull(.Rows(i)("Cont3")) And Not IsDBNull(.Rows(0)("Cont3")) Then
                    .Rows(i)("DiffC") = (CDbl(.Rows(i)("Cont3")) - CDbl(.Rows(0)("Cont3"))).ToString("0.000")
                End If
                '--- Best LapとTime from best lap の差 - GLap
                If Not IsDBNull(.Rows(i)("GLap")) And Not IsDBNull(.Rows(0)("GLap")) Then
                    .Rows(i)("DiffG") = (CDbl(.Rows(i)("GLap")) - CDbl(.Rows(0)("GLap"))).ToString("0.000")
                End If
            Next

        End With

    End Sub

    ''' <summary>
    ''' The PointSummary methods only insert, so within this class this call is the only one that
    ''' removes earlier point rows for an event, class and round.
    ''' </summary>
    Public Sub PointDeleteResult(pEventId As Integer, pClassId As Integer, pRoundId As Integer)
        FormMain.mDecoder.mDB_PassData.DeleteResultPoint(pEventId, pClassId, pRoundId)
    End Sub

    ''' <summary>
    ''' Linear search by tp_no that returns the first matching index or -1; when numbers repeat,
    ''' only the first entry with that number is ever updated.
    ''' </summary>
    Private Function FindByTpN(pList As List(Of PointResult), pTpN As String) As Integer
        Dim result As Integer = -1
        For i As Integer = 0 To pList.Count - 1
            If pList(i).TpN = pTpN Then
                result = i
                Exit For
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Writes the whole list in one batch call with one record per entry, including entries that
    ''' had no session rows.
    ''' </summary>
    Private Sub InsertData(pList As List(Of PointResult))
        FormMain.mDecoder.mDB_PassData.InsertResultPointBatch(pList)
    End Sub

    ''' <summary>
    ''' 集計ラウンド数を正規化する
    ''' </summary>
    Private Sub ClampPointRoundCounts(ByRef pRoundCount As Integer, ByRef pERoundCount As Integer)
        ' Keeps at least one round and keeps the counted rounds between 1 and the round count,
        ' e.g. (0, 3) becomes (1, 1) and (5, 7) becomes (5, 5).
        If pRoundCount < 1 Then pRoundCount = 1
        If pERoundCount > pRoundCount Then pERoundCount = pRoundCount
        If pERoundCount < 1 Then pERoundCount = 1
    End Sub

    ''' <summary>
    ''' Best-lap points: each round's sessions, in query kind 0 order, are turned into points by
    ''' best_lap, and then the best pERoundCount rounds of each entry are totalled and marked.
    ''' </summary>
    Public Sub PointSummaryResultBL(pEventId As Integer, pClassId As Integer, pSrcRoundId As Integer, pRoundCount As Integer, pERoundCount As Integer)

        ' The clamp guarantees pERoundCount <= pRoundCount, which keeps the sortTotal and sortTemp
        ' indexes below in range.
        ClampPointRoundCounts(pRoundCount, pERoundCount)

        Dim entryTable As DataTable = FormMain.mDecoder.mDB_UI_ReadOnly.SelectEntries(pEventId, pClassId)
        Dim pointResultList As List(Of PointResult) = New List(Of PointResult)()
        ' One PointResult per entry, in entry-table order and identified only by tp_no; FindByTpN
        ' matches session rows back to these.
        For i As Integer = 0 To entryTable.Rows.Count - 1
            pointResultList.Add(New PointResult())
            pointResultList(i).EventID = pEventId
            pointResultList(i).ClassID = pClassId
            pointResultList(i).RoundCd = pSrcRoundId
            pointResultList(i).TpN = CStr(entryTable.Rows(i)("tp_no"))

        Next

        Dim resultTable As DataTable = New DataTable()

        ' Rounds are numbered from 1, and the same number indexes the Laps, RaceTime and Point
        ' values of PointResult.
        For i As Integer = 1 To pRoundCount

            ' Kind 0 ranks by best lap, and the order of the returned rows is the finishing order
            ' used for points.
            resultTable = FormMain.mDecoder.mDB_UI_ReadOnly.SelectSessionsByRound(pEventId, pClassId, pSrcRoundId, i, 0)
            ' Tie tracking restarts each round; prevLap and prevRaceTime hold the first row of the
            ' current tie group, not simply the previous row.
            Dim prevLap As Integer = -1
            Dim prevRaceTime As Integer = -1
            Dim adjust As Integer = 0

            For j As Integer = 0 To resultTable.Rows.Count - 1

                Dim index As Integer = FindByTpN(pointResultList, CStr(resultTable.Rows(j)("tp_no")))

                ' A session row whose tp_no has no entry is skipped but still uses up its place j,
                ' so later rows score as if that place were taken.
                If index >= 0 Then
                    With resultTable.Rows(j)
                        ' Laps is fixed at 1, so ties are decided on best_lap alone.
                        Dim laps As Integer = 1
                        Dim raceTime As Integer = CInt(.Item("best_lap"))

                        With pointResultList(index)
                            .Laps(i) = laps
                            .RaceTime(i) = raceTime

                            ' First place gets 155 and place j gets 154 - j, so second gets 153
                            ' and third 152: two points separate the winner from second place, and
                            ' one point separates each place after that.
                            If j = 0 Then
                                .Point(i) = 155
                            Else
                                .Point(i) = 154 - j
                            End If

                            ' A row equal in laps and time to its group's first row is raised by
                            ' adjust to that row's points. Trace: if places 2 and 3 tie, place 3
                            ' scores 152 + 1 = 153, the same as place 2. If second place ties the
                            ' winner, the extra step covers the two-point gap: 153 + 2 = 155, and
                            ' a third tied row gets 152 + 3 = 155.
                            If (prevLap = laps) And (prevRaceTime = raceTime) Then
                                adjust += 1
                                If j = 1 Then
                                    adjust += 1
                                End If
                                pointResultList(index).Point(i) += adjust
                            Else
                                ' A different result starts a new group and becomes that group's
                                ' reference row.
                                adjust = 0
                                prevLap = laps
                                prevRaceTime = raceTime
                            End If
                        End With
                    End With
                End If
            Next
        Next

        ' The total for n counted rounds is the sum of the n highest round points, e.g. points
        ' 155, 150 and 153 with two counted rounds give TotalPoint(1) = 155 and TotalPoint(2) =
        ' 308.
        For i As Integer = 0 To pointResultList.Count - 1
            Dim sortTotal As ArrayList = New ArrayList()
            For ii As Integer = 1 To pRoundCount
                sortTotal.Add(pointResultList(i).Point(ii))
            Next
            sortTotal.Sort()
            Dim total As Integer = 0
            For ii As Integer = 1 To pERoundCount
                ' After the ascending sort the highest value sits at index pRoundCount - 1, so ii
                ' walks down from the top.
                total += CInt(sortTotal(pRoundCount - ii))
                pointResultList(i).TotalPoint(ii) = total
            Next
        Next

        ' One list is reused for every entry and cleared at the end of each pass, so rounds of
        ' different entries never mix.
        Dim sortTemp As List(Of PersonalResult) = New List(Of PersonalResult)()

        For i As Integer = 0 To pointResultList.Count - 1
            For j As Integer = 1 To pRoundCount
                Dim pr As PersonalResult = New PersonalResult()
                pr.RoundNumber = j
                pr.Point = pointResultList(i).Point(j)
                pr.Laps = pointResultList(i).Laps(j)
                pr.RaceTime = pointResultList(i).RaceTime(j)
                sortTemp.Add(pr)
            Next

            ' Orders this entry's rounds by points descending, then laps descending, time
            ' ascending and round number, so the first pERoundCount items are the counted rounds.
            sortTemp.Sort(New PersonalResult.PointOrderComparer)
            For k As Integer = 0 To pERoundCount - 1
                ' Only counted rounds are flagged; every other round keeps the field's default of
                ' 0.
                sortTemp(k).ValidPoint = 1
            Next

            ' Counted rounds move to the front, best performance first by laps and then time, and
            ' those items fill BestRound, BestLaps and BestRaceTime.
            sortTemp.Sort(New PersonalResult.BestTimeOrderComparer)

            For j As Integer = 1 To pERoundCount
                pointResultList(i).BestRound(j) = sortTemp(j - 1).RoundNumber
                pointResultList(i).BestLaps(j) = sortTemp(j - 1).Laps
                pointResultList(i).BestRaceTime(j) = sortTemp(j - 1).RaceTime
            Next

            ' The default sort uses CompareTo, which puts the rounds back in round-number order so
            ' that item j - 1 belongs to round j.
            sortTemp.Sort()

            For j As Integer = 1 To pRoundCount
                pointResultList(i).ValidPoint(j) = sortTemp(j - 1).ValidPoint
            Next

            sortTemp.Clear()
        Next

        ' Every entry is written, whether or not it appeared in any round.
        InsertData(pointResultList)

    End Sub

    ''' <summary>
    ''' Same scoring and counting as PointSummaryResultBL, but the sessions come from query kind 1
    ''' and the compared time is cont2_best_lap.
    ''' </summary>
    Public Sub PointSummaryResultGCup(pEventId As Integer, pClassId As Integer, pSrcRoundId As Integer, pRoundCount As Integer, pERoundCount As Integer)

        ClampPointRoundCounts(pRoundCount, pERoundCount)

        Dim entryTable As DataTable = FormMain.mDecoder.mDB_UI_ReadOnly.SelectEntries(pEventId, pClassId)

        Dim pointResultList As List(Of PointResult) = New List(Of PointResult)()
        For i As Integer = 0 To entryTable.Rows.Count - 1
            pointResultList.Add(New PointResult())
            pointResultList(i).EventID = pEventId
            pointResultList(i).ClassID = pClassId
            pointResultList(i).RoundCd = pSrcRoundId
            pointResultList(i).TpN = CStr(entryTable.Rows(i)("tp_no"))
        Next

        Dim resultTable As DataTable = New DataTable()

        For i As Integer = 1 To pRoundCount
            ' Kind 1 ordering decides the places, and therefore the points, in each round.
            resultTable = FormMain.mDecoder.mDB_UI_ReadOnly.SelectSessionsByRound(pEventId, pClassId, pSrcRoundId, i, 1)
            Dim prevLap As Integer = -1
            Dim prevRaceTime As Integer = -1
            Dim adjust As Integer = 0

            For j As Integer = 0 To resultTable.Rows.Count - 1

                Dim index As Integer = FindByTpN(pointResultList, CStr(resultTable.Rows(j)("tp_no")))

                If index >= 0 Then
                    With resultTable.Rows(j)
                        Dim laps As Integer = 1
                        ' As in the best-lap version, laps is fixed at 1, so only this time
                        ' decides ties.
                        Dim raceTime As Integer = CInt(.Item("cont2_best_lap"))

                        With pointResultList(index)
                            .Laps(i) = laps
                            .RaceTime(i) = raceTime

                            If j = 0 Then
                                .Point(i) = 155
                            Else
                                .Point(i) = 154 - j
                            End If

                            If (prevLap = laps) And (prevRaceTime = raceTime) Then
                                adjust += 1
                                If j = 1 Then
                                    adjust += 1
                                End If
                                pointResultList(index).Point(i) += adjust
                            Else
                                adjust = 0
                                prevLap = laps
                                prevRaceTime = raceTime
                            End If
                        End With
                    End With
                End If
            Next
        Next

        ' Totals and counted rounds are worked out exactly as in PointSummaryResultBL.
        For i As Integer = 0 To pointResultList.Count - 1
            Dim sortTotal As ArrayList = New ArrayList()
            For ii As Integer = 1 To pRoundCount
                sortTotal.Add(pointResultList(i).Point(ii))
            Next
            sortTotal.Sort()
            Dim total As Integer = 0
            For ii As Integer = 1 To pERoundCount
                total += CInt(sortTotal(pRoundCount - ii))
                pointResultList(i).TotalPoint(ii) = total
            Next
        Next

        Dim sortTemp As List(Of PersonalResult) = New List(Of PersonalResult)()

        For i As Integer = 0 To pointResultList.Count - 1
            For j As Integer = 1 To pRoundCount
                Dim pr As PersonalResult = New PersonalResult()
                pr.RoundNumber = j
                pr.Point = pointResultList(i).Point(j)
                pr.Laps = pointResultList(i).Laps(j)
                pr.RaceTime = pointResultList(i).RaceTime(j)
                sortTemp.Add(pr)
            Next

            sortTemp.Sort(New PersonalResult.PointOrderComparer)
            For k As Integer = 0 To pERoundCount - 1
                sortTemp(k).ValidPoint = 1
            Next

            sortTemp.Sort(New PersonalResult.BestTimeOrderComparer)

            For j As Integer = 1 To pERoundCount
                pointResultList(i).BestRound(j) = sortTemp(j - 1).RoundNumber
                pointResultList(i).BestLaps(j) = sortTemp(j - 1).Laps
                pointResultList(i).BestRaceTime(j) = sortTemp(j - 1).RaceTime
            Next

            sortTemp.Sort()

            For j As Integer = 1 To pRoundCount
                pointResultList(i).ValidPoint(j) = sortTemp(j - 1).ValidPoint
            Next

            sortTemp.Clear()
        Next

        InsertData(pointResultList)

    End Sub

    ''' <summary>
    ''' Lap-and-time points: each row's laps and time include their adjustments, and a tie needs
    ''' both to match.
    ''' </summary>
    Public Sub PointSummaryResultPointLapAndTime(pEventId As Integer, pClassId As Integer, pSrcRoundId As Integer, pRoundCount As Integer, pERoundCount As Integer)

        ClampPointRoundCounts(pRoundCount, pERoundCount)

        Dim entryTable As DataTable = FormMain.mDecoder.mDB_UI_ReadOnly.SelectEntries(pEventId, pClassId)

        Dim pointResultList As List(Of PointResult) = New List(Of PointResult)()

        For i As Integer = 0 To entryTable.Rows.Count - 1
            pointResultList.Add(New PointResult())
            pointResultList(i).EventID = pEventId
            pointResultList(i).ClassID = pClassId
            pointResultList(i).RoundCd = pSrcRoundId
            pointResultList(i).TpN = CStr(entryTable.Rows(i)("tp_no"))

        Next

        Dim resultTable As DataTable = New DataTable()

        For i As Integer = 1 To pRoundCount
            ' Kind 2 ordering of the sessions decides the places and points.
            resultTable = FormMain.mDecoder.mDB_UI_ReadOnly.SelectSessionsByRound(pEventId, pClassId, pSrcRoundId, i, 2)

            Dim prevLap As Integer = -1
            Dim prevRaceTime As Integer = -1
            Dim adjust As Integer = 0

            For j As Integer = 0 To resultTable.Rows.Count - 1
                Dim index As Integer = FindByTpN(pointResultList, CStr(resultTable.Rows(j)("tp_no")))

                If index >= 0 Then
                    With resultTable.Rows(j)
                        ' Adjusted laps, e.g. 20 laps with a lap_adjust of -1 gives 19.
                        Dim laps As Integer = CInt(.Item("laps") + .Item("lap_adjust"))
                        ' time_adjust is multiplied by 1000 before it is added, e.g. a
                        ' session_time of 300500 with a time_adjust of 2 gives 302500.
                        Dim raceTime As Integer = CInt(.Item("session_time") + (.Item("time_adjust") * 1000))

                        With pointResultList(index)
                            .Laps(i) = laps
                            .RaceTime(i) = raceTime

                            If j = 0 Then
                                .Point(i) = 155
                            Else
                                .Point(i) = 154 - j
                            End If

                            ' Equal laps with different times, or equal times with different laps,
                            ' do not tie.
                            If (prevLap = laps) And (prevRaceTime = raceTime) Then
                                adjust += 1
                                If j = 1 Then
                                    adjust += 1
                                End If
                                pointResultList(index).Point(i) += adjust
                            Else
                                adjust = 0
                                prevLap = laps
                                prevRaceTime = raceTime
                            End If
                        End With
                    End With
                End If
            Next
        Next

        For i As Integer = 0 To pointResultList.Count - 1
            Dim sortTotal As ArrayList = New ArrayList()
            For ii As Integer = 1 To pRoundCount
                sortTotal.Add(pointResultList(i).Point(ii))
            Next
            sortTotal.Sort()
            Dim total As Integer = 0
            For ii As Integer = 1 To pERoundCount
                total += CInt(sortTotal(pRoundCount - ii))
                pointResultList(i).TotalPoint(ii) = total
            Next
        Next

        Dim sortTemp As List(Of PersonalResult) = New List(Of PersonalResult)()

        For i As Integer = 0 To pointResultList.Count - 1
            For j As Integer = 1 To pRoundCount
                Dim pr As PersonalResult = New PersonalResult()
                pr.RoundNumber = j
                pr.Point = pointResultList(i).Point(j)
                pr.Laps = pointResultList(i).Laps(j)
                pr.RaceTime = pointResultList(i).RaceTime(j)
                sortTemp.Add(pr)
            Next

            ' Here laps and time really vary, so they decide between rounds with equal points
            ' before the round number does.
            sortTemp.Sort(New PersonalResult.PointOrderComparer())

            For k As Integer = 0 To pERoundCount - 1
                sortTemp(k).ValidPoint = 1
            Next

            sortTemp.Sort(New PersonalResult.BestTimeOrderComparer())

            For j As Integer = 1 To pERoundCount
                pointResultList(i).BestRound(j) = sortTemp(j - 1).RoundNumber
                pointResultList(i).BestLaps(j) = sortTemp(j - 1).Laps
                pointResultList(i).BestRaceTime(j) = sortTemp(j - 1).RaceTime
            Next

            sortTemp.Sort()

            For j As Integer = 1 To pRoundCount
                pointResultList(i).ValidPoint(j) = sortTemp(j - 1).ValidPoint
            Next

            sortTemp.Clear()
        Next

        InsertData(pointResultList)

    End Sub

    ''' <summary>
    ''' Kind 2 here, 1 for GCup and 0 for best lap, matching the values each PointSummary method
    ''' passes for its sessions.
    ''' </summary>
    Public Sub SelectResultPointLapAndTime(pEventId As Integer, pClassId As Integer, pRoundCd As Integer, pERoundCount As Integer)
        _dataTableResultTotalPoint = FormMain.mDecoder.mDB_UI_ReadOnly.SelectResultPoint(pEventId, pClassId, pRoundCd, pERoundCount, 2)
        SetResultPointPos()
    End Sub

    Public Sub SelectResultPointGCup(pEventId As Integer, pClassId As Integer, pRoundCd As Integer, pERoundCount As Integer)
        _dataTableResultTotalPoint = FormMain.mDecoder.mDB_UI_ReadOnly.SelectResultPoint(pEventId, pClassId, pRoundCd, pERoundCount, 1)
        SetResultPointPos()
    End Sub

    Public Sub SelectResultPointBL(pEventId As Integer, pClassId As Integer, pRoundCd As Integer, pERoundCount As Integer)
        _dataTableResultTotalPoint = FormMain.mDecoder.mDB_UI_ReadOnly.SelectResultPoint(pEventId, pClassId, pRoundCd, pERoundCount, 0)
        SetResultPointPos()
    End Sub

    ''' <summary>
    ''' Pos follows the row order returned by SelectResultPoint and is stored as an integer here,
    ''' while the other tables get strings.
    ''' </summary>
    Private Sub SetResultPointPos()
        For i As Integer = 0 To _dataTableResultTotalPoint.Rows.Count - 1
            _dataTableResultTotalPoint.Rows(i)("Pos") = i + 1
        Next
    End Sub

End Class

''' <summary>
''' One entry's result in one round, used as sort material when the counted rounds and best results
''' are chosen.
''' </summary>
Friend Class PersonalResult
    Implements IComparable
    Public RoundNumber As Integer
    Public Point As Integer
    Public Laps As Integer
    Public RaceTime As Integer
    Public ValidPoint As Integer

    ''' <summary>
    ''' The default order is round number ascending, which the plain Sort call uses to restore round
    ''' order.
    ''' </summary>
    Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
        Dim other As PersonalResult = DirectCast(obj, PersonalResult)
        If Me.RoundNumber < other.RoundNumber Then
            Return -1
        End If
        If Me.RoundNumber > other.RoundNumber Then
            Return 1
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Puts rounds with ValidPoint 1 first, then more laps, then shorter time; there is no
    ''' round-number tie-breaker.
    ''' </summary>
    Public Class BestTimeOrderComparer
        Implements IComparer(Of PersonalResult)

        Public Function Compare(obj1 As PersonalResult, obj2 As PersonalResult) As Integer Implements IComparer(Of PersonalResult).Compare
            ' Nothing arguments are rejected with an exception rather than placed in the order.
            If obj1 Is Nothing Then
                Throw New ArgumentException()
            End If
            If obj2 Is Nothing Then
                Throw New ArgumentException()
            End If
            If obj1.ValidPoint < obj2.ValidPoint Then
                Return 1
            End If
            If obj1.ValidPoint > obj2.ValidPoint Then
                Return -1
            End If
            If obj1.Laps < obj2.Laps Then
                Return 1
            End If
            If obj1.Laps > obj2.Laps Then
                Return -1
            End If
            If obj1.RaceTime > obj2.RaceTime Then
                Return 1
            End If
            If obj1.RaceTime < obj2.RaceTime Then
                Return -1
            End If
            Return 0
        End Function
    End Class

    ''' <summary>
    ''' Orders by points descending, and equal points fall back to more laps, shorter time and then
    ''' the earlier round, so every pair of distinct rounds gets a fixed order.
    ''' </summary>
    Public Class PointOrderComparer
        Implements IComparer(Of PersonalResult)

        Public Function Compare(obj1 As PersonalResult, obj2 As PersonalResult) As Integer Implements IComparer(Of PersonalResult).Compare
            If obj1 Is Nothing Then
                Throw New ArgumentException()
            End If
            If obj2 Is Nothing Then
                Throw New ArgumentException()
            End If
            If obj1.Point < obj2.Point Then
                Return 1
            End If
            If obj1.Point > obj2.Point Then
                Return -1
            End If
            If obj1.Laps < obj2.Laps Then
                Return 1
            End If
            If obj1.Laps > obj2.Laps Then
                Return -1
            End If
            If obj1.RaceTime > obj2.RaceTime Then
                Return 1
            End If
            If obj1.RaceTime < obj2.RaceTime Then
                Return -1
            End If
            ' The earlier round comes first, so between otherwise equal rounds the earlier one is
            ' counted when only some of them can be.
            If obj1.RoundNumber > obj2.RoundNumber Then
                Return 1
            End If
            If obj1.RoundNumber < obj2.RoundNumber Then
                Return -1
            End If
            Return 0
        End Function
    End Class
End Class
