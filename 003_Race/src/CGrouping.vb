''' <summary>
''' Assigns a starting order and then heats to each class's entries for the CP, QF and final rounds,
''' writing everything back through FormMain.mEvent. Each class-wide Grouping method reads the class
''' table and picks a SetOrder method from that class's grid-order setting, which writes the round's
''' order column. It then reloads the entries with FillEntriesByOrderColumn and deals them into
''' heats and numbers in the row order returned, saving them with one batch update. Unsupported
''' settings are logged in a message list that each class-wide run clears first, so callers should
''' read Fallbacks after a run and before the next. Ranking orders read results from the round code
''' pTarget minus an offset, and point orders first recompute totals through FormMain.mResult.
''' </summary>
Public Class CGrouping
    '組み分けでデフォルト方式へフォールバックした項目の記録（呼び出し元でユーザー通知するため）
    Private ReadOnly _fallbacks As New List(Of String)
    ''' <summary>
    ''' One generator is kept for the object's lifetime, so repeated shuffles draw from a single
    ''' sequence instead of a new generator per call.
    ''' </summary>
    Private ReadOnly _rand As New Random()

    ''' <summary>
    ''' Returns a copy, so callers cannot change the internal list. The messages cover only the
    ''' latest GroupingCP, GroupingQF, GroupingQFRe or GroupingFinal run, because each of them
    ''' clears the list before its loop.
    ''' </summary>
    Public ReadOnly Property Fallbacks As String()
        Get
            Return _fallbacks.ToArray()
        End Get
    End Property

    'フォールバック時に、クラス名・設定値・理由を記録する
    Private Sub RecordFallback(pClassRow As DataRow, pGridOrder As CRaceClass.GridOrder, pReason As String)
        ' The setting is shown as its integer value through CInt, not as the enum member name, so
        ' an undefined value can still be reported.
        Dim lMsg As String = pClassRow("class_name").ToString() & " (設定値=" & CInt(pGridOrder).ToString() & ", " & pReason & ")"
        _fallbacks.Add(lMsg)
    End Sub

    ''' <summary>
    ''' Builds the CP order and heats for every class. CP supports only Input and Random; any other
    ''' cp_grid_order is logged and then handled as Input.
    ''' </summary>
    Public Sub GroupingCP()
        Dim lClassesTable As DataTable = FormMain.mEvent.GetClassesTable()
        ' Clearing before the loop keeps Fallbacks limited to the classes seen in this run.
        _fallbacks.Clear()

        For lcr As Integer = 0 To lClassesTable.Rows.Count - 1
            Dim lclass_id As Integer = lClassesTable.Rows(lcr)("id")
            ' The stored value is converted straight to the enum without validation, so a number
            ' with no matching member reaches Case Else.
            Dim lGridOrder As CRaceClass.GridOrder = lClassesTable.Rows(lcr)("cp_grid_order")

            Select Case lGridOrder
                Case CRaceClass.GridOrder.Input
                    SetOrderInput(CDecoder_Base.RoundCdType.rcCP, lclass_id)
                Case CRaceClass.GridOrder.Random
                    SetOrderRnd(CDecoder_Base.RoundCdType.rcCP, lclass_id)
                Case Else
                    RecordFallback(lClassesTable.Rows(lcr), lGridOrder, "CPの組み分け設定が未対応")
                    SetOrderInput(CDecoder_Base.RoundCdType.rcCP, lclass_id)
            End Select

            'CP heatの組み分け
            Dim lEntriesTable As New DataTable

            ' The SetOrder call above must run first. This reload is the sequence the heat split
            ' walks row by row, and each entry's heat and number depend only on its row position.
            FormMain.mEvent.FillEntriesByOrderColumn(lEntriesTable, lclass_id, CDecoder_Base.RoundCdType.rcCP)

            ' A class with no entries gets no heat count and no heat update written in this pass.
            If lEntriesTable.Rows.Count > 0 Then
                Dim lRowCount As Integer = lEntriesTable.Rows.Count
                Dim lMaxHeat As Integer = lClassesTable.Rows(lcr)("cp_heat_max_size")
                ' This is the fewest heats that keep each heat at or below cp_heat_max_size, which
                ' must be at least 1. Example: 10 entries with a max of 4 give ceiling(2.5) = 3
                ' heats.
                Dim lHeatCount As Integer = Math.Ceiling(lRowCount / lMaxHeat)

                'DB更新
                FormMain.mEvent.UpdateClassHeatCount(lclass_id, CDecoder_Base.RoundCdType.rcCP, lHeatCount)

                'ヒート配分を計算
                Dim lHeatSizes(lHeatCount - 1) As Integer
                ' Entries are spread as evenly as possible. Every heat gets the quotient, and the
                ' remainder adds one entry each to the highest-numbered heats. Because the heat
                ' count never exceeds the row count, the quotient is at least 1 and no heat is
                ' empty.
                Dim lBase As Integer = lRowCount \ lHeatCount
                Dim lRemainder As Integer = lRowCount Mod lHeatCount

                ' Walking from the last index puts the extra entries in the higher heats. For 10
                ' entries in 3 heats: base 3 and remainder 1 give Heat 1 = 3, Heat 2 = 3, Heat 3 =
                ' 4.
                For lIdx As Integer = lHeatCount - 1 To 0 Step -1
                    lHeatSizes(lIdx) = lBase
                    If lRemainder > 0 Then
                        lHeatSizes(lIdx) += 1
                        lRemainder -= 1
                    End If
                Next

                'UPDATE用リストを作成
                Dim lCurrentHeat As Integer = lHeatCount
                ' Filling starts at the highest heat and moves down to Heat 1, with numbers
                ' restarting from 1 in each heat. With sizes 3/3/4, rows 1-4 become Heat 3 numbers
                ' 1-4, rows 5-7 Heat 2, and rows 8-10 Heat 1.
                Dim lCurrentDriver As Integer = 1
                ' These are parallel lists: the same index in each list holds one entry's id, heat
                ' label and number within the heat.
                Dim lCpIds As New List(Of Integer)
                Dim lCpHeats As New List(Of String)
                Dim lCpNos As New List(Of Integer)

                For iec As Integer = 0 To lEntriesTable.Rows.Count - 1
                    lCpIds.Add(lEntriesTable.Rows(iec)("id"))
                    lCpHeats.Add("Heat " & lCurrentHeat.ToString())
                    lCpNos.Add(lCurrentDriver)

                    lCurrentDriver += 1
                    ' The heat moves down once the current one is full. After the last row it
                    ' drops to 0, but the loop ends before that value is used as an index, because
                    ' the sizes add up to the row count.
                    If lCurrentDriver > lHeatSizes(lCurrentHeat - 1) Then
                        lCurrentHeat -= 1
                        lCurrentDriver = 1
                    End If
                Next

                'バッチUPDATE実行
                FormMain.mEvent.UpdateEntryHeatBatch(CDecoder_Base.RoundCdType.rcCP, lCpIds, lCpHeats, lCpNos)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Builds the QF order and heats for every class from qf_grid_order. Besides Input and Random,
    ''' it can copy the CP order (Untouched) or rank by lap results, using the default source offset
    ''' of 1, which is the round code one below QF.
    ''' </summary>
    Public Sub GroupingQF()
        Dim lClassesTable As DataTable = FormMain.mEvent.GetClassesTable()
        _fallbacks.Clear()

        For lcr As Integer = 0 To lClassesTable.Rows.Count - 1
            Dim lclass_id As Integer = lClassesTable.Rows(lcr)("id")
            Dim lGridOrder As CRaceClass.GridOrder = lClassesTable.Rows(lcr)("qf_grid_order")

            Select Case lGridOrder
                Case CRaceClass.GridOrder.Input
                    SetOrderInput(CDecoder_Base.RoundCdType.rcQF, lclass_id)
                Case CRaceClass.GridOrder.Random
                    SetOrderRnd(CDecoder_Base.RoundCdType.rcQF, lclass_id)
                Case CRaceClass.GridOrder.Untouched
                    ' Copying from CP needs at least one CP race. With none, the class is logged
                    ' and given input order instead.
                    If FormMain.mEvent.CPRaceCount = 0 Then
                        RecordFallback(lClassesTable.Rows(lcr), lGridOrder, "CPが無いためCPコピー不可")
                        SetOrderInput(CDecoder_Base.RoundCdType.rcQF, lclass_id)
                        ' Resetting the setting sends this class down the computed-heat path below
                        ' instead of the CP-copy path.
                        lGridOrder = CRaceClass.GridOrder.Input
                    Else
                        SetOrderUntouched(CDecoder_Base.RoundCdType.rcQF, lclass_id)
                    End If
                Case CRaceClass.GridOrder.BestLap
                    SetOrderBestLap(CDecoder_Base.RoundCdType.rcQF, lclass_id)
                Case CRaceClass.GridOrder.CBest3Lap
                    SetOrderContBestLap(CDecoder_Base.RoundCdType.rcQF, lclass_id)
                Case Else
                    RecordFallback(lClassesTable.Rows(lcr), lGridOrder, "QFの組み分け設定が未対応")
                    SetOrderInput(CDecoder_Base.RoundCdType.rcQF, lclass_id)
            End Select

            'QF heatの組み分け
            Dim lEntriesTable As New DataTable

            FormMain.mEvent.FillEntriesByOrderColumn(lEntriesTable, lclass_id, CDecoder_Base.RoundCdType.rcQF)


            If lEntriesTable.Rows.Count > 0 Then
                Dim lRowCount As Integer = lEntriesTable.Rows.Count

                ' For a CP copy, the heat count and each entry's heat and number are taken from
                ' CP, so qf_heat_max_size and the row count are not used.
                If lGridOrder = CRaceClass.GridOrder.Untouched Then
                    'CPコピーの場合：ヒート数とheat・noをCPからコピー
                    FormMain.mEvent.CopyClassHeatCountFromCP(lclass_id)
                    FormMain.mEvent.CopyEntryHeatFromCP(lclass_id)
                Else
                    'CPコピ-ではない場合：class_dataからヒート数を取得、entryはOrder順に割り振り
                    Dim lMaxHeat As Integer = lClassesTable.Rows(lcr)("qf_heat_max_size")
                    Dim lHeatCount As Integer = Math.Ceiling(lRowCount / lMaxHeat)

                    'DB更新
                    FormMain.mEvent.UpdateClassHeatCount(lclass_id, CDecoder_Base.RoundCdType.rcQF, lHeatCount)

                    'ヒート配分を計算
                    Dim lHeatSizes(lHeatCount - 1) As Integer
                    ' This is the same even split as in GroupingCP, limited by qf_heat_max_size.
                    Dim lBase As Integer = lRowCount \ lHeatCount
                    Dim lRemainder As Integer = lRowCount Mod lHeatCount

                    For lIdx As Integer = lHeatCount - 1 To 0 Step -1
                        lHeatSizes(lIdx) = lBase
                        If lRemainder > 0 Then
                            lHeatSizes(lIdx) += 1
                            lRemainder -= 1
                        End If
                    Next

                    'UPDATE用リストを作成
                    Dim lCurrentHeat As Integer = lHeatCount
                    Dim lCurrentDriver As Integer = 1
                    Dim lQfIds As New List(Of Integer)
                    Dim lQfHeats As New List(Of String)
                    Dim lQfNos As New List(Of Integer)

                    For iec As Integer = 0 To lEntriesTable.Rows.Count - 1
                        lQfIds.Add(lEntriesTable.Rows(iec)("id"))
                        lQfHeats.Add("Heat " & lCurrentHeat.ToString())
                        lQfNos.Add(lCurrentDriver)

                        lCurrentDriver += 1
                        If lCurrentDriver > lHeatSizes(lCurrentHeat - 1) Then
                            lCurrentHeat -= 1
                            lCurrentDriver = 1
                        End If
                    Next

                    'バッチUPDATE実行
                    FormMain.mEvent.UpdateEntryHeatBatch(CDecoder_Base.RoundCdType.rcQF, lQfIds, lQfHeats, lQfNos)
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Re-sorts the QF round using the final's grid-order setting and the QF round's own results
    ''' (source offset 0), then rebuilds the QF heats. Unlike the other Grouping methods, an
    ''' unsupported setting is logged but does not fall back to input order, so the current QF order
    ''' stays.
    ''' </summary>
    Public Sub GroupingQFRe()
        Dim lClassesTable As DataTable = FormMain.mEvent.GetClassesTable()
        _fallbacks.Clear()

        For lcr As Integer = 0 To lClassesTable.Rows.Count - 1
            Dim lclass_id As Integer = lClassesTable.Rows(lcr)("id")
            Dim lGridOrder As CRaceClass.GridOrder = lClassesTable.Rows(lcr)("final_grid_order")
            ' qf_point_num is passed as the round limit for the point-based orders.
            ' GetPointRoundCounts clamps it to between 1 and the QF race count.
            Dim lQFPointNum As Integer = lClassesTable.Rows(lcr)("qf_point_num")

            Select Case lGridOrder
                Case CRaceClass.GridOrder.BestLap
                    SetOrderBestLap(CDecoder_Base.RoundCdType.rcQF, lclass_id, 0)
                Case CRaceClass.GridOrder.CBest3Lap
                    SetOrderContBestLap(CDecoder_Base.RoundCdType.rcQF, lclass_id, 0)
                Case CRaceClass.GridOrder.GLap
                    SetOrderCont2BestLap(CDecoder_Base.RoundCdType.rcQF, lclass_id, 0)
                Case CRaceClass.GridOrder.LapAndTime
                    SetOrderBestTime(CDecoder_Base.RoundCdType.rcQF, lclass_id, 0)
                Case CRaceClass.GridOrder.PointBestLap
                    SetOrderPointBL(CDecoder_Base.RoundCdType.rcQF, lclass_id, lQFPointNum, 0)
                Case CRaceClass.GridOrder.PointGLap
                    SetOrderPointG(CDecoder_Base.RoundCdType.rcQF, lclass_id, lQFPointNum, 0)
                Case CRaceClass.GridOrder.PointLapAndTime
                    SetOrderPointLapAndTime(CDecoder_Base.RoundCdType.rcQF, lclass_id, lQFPointNum, 0)
                ' These three settings make no order change here, but the heats below are still
                ' rebuilt from the current QF order.
                Case CRaceClass.GridOrder.Input
                Case CRaceClass.GridOrder.Untouched
                Case CRaceClass.GridOrder.Random
                Case Else
                    RecordFallback(lClassesTable.Rows(lcr), lGridOrder, "予選再組み分けが未対応の設定")
            End Select

            'QF heatの組み分け
            Dim lEntriesTable As New DataTable

            ' There is no CP-copy branch here. Heats are always recomputed from qf_heat_max_size,
            ' even when final_grid_order is Untouched.
            FormMain.mEvent.FillEntriesByOrderColumn(lEntriesTable, lclass_id, CDecoder_Base.RoundCdType.rcQF)

            If lEntriesTable.Rows.Count > 0 Then
                Dim lRowCount As Integer = lEntriesTable.Rows.Count
                Dim lMaxHeat As Integer = lClassesTable.Rows(lcr)("qf_heat_max_size")
                Dim lHeatCount As Integer = Math.Ceiling(lRowCount / lMaxHeat)

                'DB更新
                FormMain.mEvent.UpdateClassHeatCount(lclass_id, CDecoder_Base.RoundCdType.rcQF, lHeatCount)

                'ヒート配分を計算
                Dim lHeatSizes(lHeatCount - 1) As Integer
                Dim lBase As Integer = lRowCount \ lHeatCount
                Dim lRemainder As Integer = lRowCount Mod lHeatCount

                For lIdx As Integer = lHeatCount - 1 To 0 Step -1
                    lHeatSizes(lIdx) = lBase
                    If lRemainder > 0 Then
                        lHeatSizes(lIdx) += 1
                        lRemainder -= 1
                    End If
                Next

                'UPDATE用リストを作成
                Dim lCurrentHeat As Integer = lHeatCount
                Dim lCurrentDriver As Integer = 1
                Dim lQfIds As New List(Of Integer)
                Dim lQfHeats As New List(Of String)
                Dim lQfNos As New List(Of Integer)

                For iec As Integer = 0 To lEntriesTable.Rows.Count - 1
                    lQfIds.Add(lEntriesTable.Rows(iec)("id"))
                    lQfHeats.Add("Heat " & lCurrentHeat.ToString())
                    lQfNos.Add(lCurrentDriver)

                    lCurrentDriver += 1
                    If lCurrentDriver > lHeatSizes(lCurrentHeat - 1) Then
                        lCurrentHeat -= 1
                        lCurrentDriver = 1
                    End If
                Next

                'バッチUPDATE実行
                FormMain.mEvent.UpdateEntryHeatBatch(CDecoder_Base.RoundCdType.rcQF, lQfIds, lQfHeats, lQfNos)
            End If

        Next

    End Sub


    ''' <summary>
    ''' Rebuilds the QF heats for one class without changing its order or touching the fallback
    ''' list, using pCarNoMax (at least 1) as the heat size limit. Example: 7 entries with pCarNoMax
    ''' 3 give 3 heats sized 2/2/3, and Heat 3 takes the first 3 rows.
    ''' </summary>
    Public Sub GroupingQFUpdateHeatAndCarNo(pCarNoMax As Integer, pClassId As Integer)
        'QF heatの組み分け
        Dim lEntriesTable As New DataTable

        FormMain.mEvent.FillEntriesByOrderColumn(lEntriesTable, pClassId, CDecoder_Base.RoundCdType.rcQF)

        If lEntriesTable.Rows.Count > 0 Then
            Dim lRowCount As Integer = lEntriesTable.Rows.Count
            Dim lHeatCount As Integer = Math.Ceiling(lRowCount / pCarNoMax)

            'DB更新
            FormMain.mEvent.UpdateClassHeatCount(pClassId, CDecoder_Base.RoundCdType.rcQF, lHeatCount)

            'ヒート配分を計算
            Dim lHeatSizes(lHeatCount - 1) As Integer
            Dim lBase As Integer = lRowCount \ lHeatCount
            Dim lRemainder As Integer = lRowCount Mod lHeatCount

            For lIdx As Integer = lHeatCount - 1 To 0 Step -1
                lHeatSizes(lIdx) = lBase
                If lRemainder > 0 Then
                    lHeatSizes(lIdx) += 1
                    lRemainder -= 1
                End If
            Next

            'UPDATE用リストを作成
            Dim lCurrentHeat As Integer = lHeatCount
            Dim lCurrentDriver As Integer = 1
            Dim lQfIds As New List(Of Integer)
            Dim lQfHeats As New List(Of String)
            Dim lQfNos As New List(Of Integer)

            For iec As Integer = 0 To lEntriesTable.Rows.Count - 1
                lQfIds.Add(lEntriesTable.Rows(iec)("id"))
                lQfHeats.Add("Heat " & lCurrentHeat.ToString())
                lQfNos.Add(lCurrentDriver)

                lCurrentDriver += 1
                If lCurrentDriver > lHeatSizes(lCurrentHeat - 1) Then
                    lCurrentHeat -= 1
                    lCurrentDriver = 1
                End If
            Next

            'バッチUPDATE実行
            FormMain.mEvent.UpdateEntryHeatBatch(CDecoder_Base.RoundCdType.rcQF, lQfIds, lQfHeats, lQfNos)
        End If
    End Sub

    ''' <summary>
    ''' Builds the final order and mains for every class from final_grid_order. Ranking orders use
    ''' the default offset 1, so they read the round code below the final. Point orders pass
    ''' qf_point_num as the round limit, and Untouched copies qf_order.
    ''' </summary>
    Public Sub GroupingFinal()
        Dim lClassesTable As DataTable = FormMain.mEvent.GetClassesTable()
        _fallbacks.Clear()

        For lcr As Integer = 0 To lClassesTable.Rows.Count - 1
            Dim lclass_id As Integer = lClassesTable.Rows(lcr)("id")
            Dim lGridOrder As CRaceClass.GridOrder = lClassesTable.Rows(lcr)("final_grid_order")
            Dim lQFPointNum As Integer = lClassesTable.Rows(lcr)("qf_point_num")

            Select Case lGridOrder
                Case CRaceClass.GridOrder.Input
                    SetOrderInput(CDecoder_Base.RoundCdType.rcFinal, lclass_id)
                Case CRaceClass.GridOrder.Random
                    SetOrderRnd(CDecoder_Base.RoundCdType.rcFinal, lclass_id)
                Case CRaceClass.GridOrder.Untouched
                    SetOrderUntouched(CDecoder_Base.RoundCdType.rcFinal, lclass_id)
                Case CRaceClass.GridOrder.BestLap
                    SetOrderBestLap(CDecoder_Base.RoundCdType.rcFinal, lclass_id)
                Case CRaceClass.GridOrder.CBest3Lap
                    SetOrderContBestLap(CDecoder_Base.RoundCdType.rcFinal, lclass_id)
                Case CRaceClass.GridOrder.GLap
                    SetOrderCont2BestLap(CDecoder_Base.RoundCdType.rcFinal, lclass_id)
                Case CRaceClass.GridOrder.PointGLap
                    SetOrderPointG(CDecoder_Base.RoundCdType.rcFinal, lclass_id, lQFPointNum)
                Case CRaceClass.GridOrder.PointBestLap
                    SetOrderPointBL(CDecoder_Base.RoundCdType.rcFinal, lclass_id, lQFPointNum)
                Case CRaceClass.GridOrder.LapAndTime
                    SetOrderBestTime(CDecoder_Base.RoundCdType.rcFinal, lclass_id)
                Case CRaceClass.GridOrder.PointLapAndTime
                    SetOrderPointLapAndTime(CDecoder_Base.RoundCdType.rcFinal, lclass_id, lQFPointNum)
                Case Else
                    RecordFallback(lClassesTable.Rows(lcr), lGridOrder, "決勝の組み分け設定が未対応")
                    SetOrderInput(CDecoder_Base.RoundCdType.rcFinal, lclass_id)
            End Select

            'Final heatの組み分け
            Dim lEntriesTable As New DataTable

            FormMain.mEvent.FillEntriesByOrderColumn(lEntriesTable, lclass_id, CDecoder_Base.RoundCdType.rcFinal)

            If lEntriesTable.Rows.Count > 0 Then
                Dim lMaxHeat As Integer = lClassesTable.Rows(lcr)("final_heat_max_size")
                ' Main A takes final_heat_max_size_a entries, and the rest are split by
                ' final_heat_max_size. Example: 20 entries, an A size of 10 and another size of 8
                ' give ceiling(10 / 8) + 1 = 3 mains; entries that all fit in Main A give 1.
                Dim lHeatCount As Integer = Math.Ceiling(Math.Max(lEntriesTable.Rows.Count - lClassesTable.Rows(lcr)("final_heat_max_size_a"), 0) / lMaxHeat) + 1

                'DB更新
                FormMain.mEvent.UpdateClassHeatCount(lclass_id, CDecoder_Base.RoundCdType.rcFinal, lHeatCount)

                '決勝Aは決勝Aの最大数、それ以降は決勝の最大数で割り振り
                Dim lHeatCountFinal As Integer = 0
                ' Unlike CP and QF, mains are filled in order from Main A and are not balanced.
                ' Main A takes up to final_heat_max_size_a, each later main takes up to
                ' final_heat_max_size, and the last main holds what is left. With 20 entries, an A
                ' size of 10 and another size of 8, the result is Main A 10, Main B 8, Main C 2.
                Dim lLaneNo As Integer = 1
                Dim lFinalIds As New List(Of Integer)
                Dim lFinalHeats As New List(Of String)
                Dim lFinalNos As New List(Of Integer)
                For iec As Integer = 0 To lEntriesTable.Rows.Count - 1

                    ' The limit is reread for each row because it changes once Main A is full.
                    ' This overwrites the value read above for the heat count.
                    If lHeatCountFinal = 0 Then
                        lMaxHeat = lClassesTable.Rows(lcr)("final_heat_max_size_a")
                    Else
                        lMaxHeat = lClassesTable.Rows(lcr)("final_heat_max_size")
                    End If

                    lFinalIds.Add(lEntriesTable.Rows(iec)("id"))
                    ' Main index 0, 1 and 2 map to character codes 65, 66 and 67, giving Main A,
                    ' Main B and Main C.
                    lFinalHeats.Add("Main " & Chr(lHeatCountFinal + 65))
                    lFinalNos.Add(lLaneNo)

                    lLaneNo += 1
                    ' A full main advances the main index and restarts lane numbers at 1.
                    If lLaneNo > lMaxHeat Then
                        lHeatCountFinal += 1
                        lLaneNo = 1
                    End If
                Next

                'バッチUPDATE実行
                FormMain.mEvent.UpdateEntryHeatBatch(CDecoder_Base.RoundCdType.rcFinal, lFinalIds, lFinalHeats, lFinalNos)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes each entry's own id as its order value, so sorting by the order column follows entry
    ''' id. The values are ids, not a 1..n sequence.
    ''' </summary>
    Public Sub SetOrderInput(pTarget As Integer, pClassId As Integer)
        Dim lEntriesTable As DataTable = FormMain.mEvent.SelectEntriesTable(pClassId)
        Dim lEntryIdList As New List(Of Integer)
        Dim lOrderList As New List(Of Integer)
        For iec As Integer = 0 To lEntriesTable.Rows.Count - 1
            lEntryIdList.Add(lEntriesTable.Rows(iec)("id"))
            lOrderList.Add(lEntriesTable.Rows(iec)("id"))
        Next
        FormMain.mEvent.UpdateEntryOrderBatch(CType(pTarget, CDecoder_Base.RoundCdType), lEntryIdList, lOrderList)
    End Sub
    ''' <summary>
    ''' Copies an earlier stored order. QF takes cp_order, the final takes qf_order, and CP also
    ''' reads cp_order. Only these three round codes are mapped.
    ''' </summary>
    Public Sub SetOrderUntouched(pTarget As Integer, pClassId As Integer)
        Dim lBeforeRound As String = ""
        Select Case pTarget
            Case CDecoder_Base.RoundCdType.rcCP
                lBeforeRound = "cp_order"
            Case CDecoder_Base.RoundCdType.rcQF
                lBeforeRound = "cp_order"
            Case CDecoder_Base.RoundCdType.rcFinal
                lBeforeRound = "qf_order"
        End Select

        Dim lEntriesTable As DataTable = FormMain.mEvent.SelectEntriesTable(pClassId)
        Dim lEntryIdList As New List(Of Integer)
        Dim lOrderList As New List(Of Integer)

        For iec As Integer = 0 To lEntriesTable.Rows.Count - 1
            lEntryIdList.Add(lEntriesTable.Rows(iec)("id"))
            lOrderList.Add(lEntriesTable.Rows(iec)(lBeforeRound))
        Next
        FormMain.mEvent.UpdateEntryOrderBatch(CType(pTarget, CDecoder_Base.RoundCdType), lEntryIdList, lOrderList)
    End Sub

    ''' <summary>
    ''' Gives the entries a random permutation of 1..n. Orders start as 1..n in table order, then a
    ''' Fisher-Yates shuffle swaps each position, working from the end, with a random position at or
    ''' before it. With 0 or 1 entries the shuffle loop does not run.
    ''' </summary>
    Public Sub SetOrderRnd(pTarget As Integer, pClassId As Integer)
        Dim lEntriesTable As DataTable = FormMain.mEvent.SelectEntriesTable(pClassId)
        Dim lcount As Integer = lEntriesTable.Rows.Count
        Dim lEntryIdList As New List(Of Integer)
        Dim lOrderList As New List(Of Integer)

        For iec As Integer = 0 To lcount - 1
            lEntryIdList.Add(lEntriesTable.Rows(iec)("id"))
            lOrderList.Add(iec + 1)
        Next

        For iec As Integer = lcount - 1 To 1 Step -1
            ' Next(iec + 1) returns 0..iec inclusive, so an element may stay in place. Example
            ' with 3 entries: step 2 picks from 0-2, then step 1 picks from 0-1.
            Dim lrnd As Integer = _rand.Next(iec + 1)

            Dim temp As Integer = lOrderList(iec)
            lOrderList(iec) = lOrderList(lrnd)
            lOrderList(lrnd) = temp
        Next

        FormMain.mEvent.UpdateEntryOrderBatch(CType(pTarget, CDecoder_Base.RoundCdType), lEntryIdList, lOrderList)
    End Sub

    ''' <summary>
    ''' Ranks with mode 0 of SelectEntryOrderRanking, reading results for round code pTarget -
    ''' pSrcOffset. The default offset 1 reads the round below the target; GroupingQFRe passes 0 to
    ''' rank a round by its own results.
    ''' </summary>
    Public Sub SetOrderBestLap(pTarget As Integer, pClassId As Integer, Optional pSrcOffset As Integer = 1)
        Dim lDt As DataTable = FormMain.mEvent.SelectEntryOrderRanking(pClassId, pTarget - pSrcOffset, 0)
        SetOrderFromRanking(pTarget, lDt)
    End Sub

    ''' <summary>
    ''' Same as SetOrderBestLap but with ranking mode 1.
    ''' </summary>
    Public Sub SetOrderContBestLap(pTarget As Integer, pClassId As Integer, Optional pSrcOffset As Integer = 1)
        Dim lDt As DataTable = FormMain.mEvent.SelectEntryOrderRanking(pClassId, pTarget - pSrcOffset, 1)
        SetOrderFromRanking(pTarget, lDt)
    End Sub

    ''' <summary>
    ''' Same as SetOrderBestLap but with ranking mode 2.
    ''' </summary>
    Public Sub SetOrderCont2BestLap(pTarget As Integer, pClassId As Integer, Optional pSrcOffset As Integer = 1)
        Dim lDt As DataTable = FormMain.mEvent.SelectEntryOrderRanking(pClassId, pTarget - pSrcOffset, 2)
        SetOrderFromRanking(pTarget, lDt)
    End Sub

    ''' <summary>
    ''' Same as SetOrderBestLap but with ranking mode 3.
    ''' </summary>
    Public Sub SetOrderBestTime(pTarget As Integer, pClassId As Integer, Optional pSrcOffset As Integer = 1)
        Dim lDt As DataTable = FormMain.mEvent.SelectEntryOrderRanking(pClassId, pTarget - pSrcOffset, 3)
        SetOrderFromRanking(pTarget, lDt)
    End Sub

    ''' <summary>
    ''' Sets pRoundCount to the QF race count, at least 1, then clamps pERound into 1..pRoundCount.
    ''' Examples: 3 QF races with pERound 5 give 3; pERound 0 gives 1; no QF races give a count of 1
    ''' and pERound 1.
    ''' </summary>
    Private Sub GetPointRoundCounts(ByRef pRoundCount As Integer, ByRef pERound As Integer)
        pRoundCount = FormMain.mEvent.QFRaceCount
        If pRoundCount < 1 Then
            pRoundCount = 1
        End If
        If pERound > pRoundCount Then
            pERound = pRoundCount
        End If
        If pERound < 1 Then
            pERound = 1
        End If
    End Sub

    ''' <summary>
    ''' Recomputes point totals for source round pTarget - pSrcOffset before ranking. Old point
    ''' results are deleted, totals are summed with the round count and clamped limit, and then they
    ''' are selected. The ranking is read from mResult.DataTableResultTotalPoint only after these
    ''' three calls run in this order.
    ''' </summary>
    Public Sub SetOrderPointLapAndTime(pTarget As Integer, pClassId As Integer, pERound As Integer, Optional pSrcOffset As Integer = 1)
        Dim lRoundCount As Integer
        ' pERound is passed ByVal, so the clamp changes only this method's copy, and the later
        ' calls use that copy.
        GetPointRoundCounts(lRoundCount, pERound)
        Dim lEventID As Integer = FormMain.mEvent.EventID

        FormMain.mResult.PointDeleteResult(lEventID, pClassId, pTarget - pSrcOffset)
        FormMain.mResult.PointSummaryResultPointLapAndTime(lEventID, pClassId, pTarget - pSrcOffset, lRoundCount, pERound)
        FormMain.mResult.SelectResultPointLapAndTime(lEventID, pClassId, pTarget - pSrcOffset, pERound)
        SetOrderFromRanking(pTarget, FormMain.mResult.DataTableResultTotalPoint)
    End Sub

    ''' <summary>
    ''' Same delete, sum and select sequence as SetOrderPointLapAndTime, using the GCup summary and
    ''' selection.
    ''' </summary>
    Public Sub SetOrderPointG(pTarget As Integer, pClassId As Integer, pERound As Integer, Optional pSrcOffset As Integer = 1)
        Dim lRoundCount As Integer
        GetPointRoundCounts(lRoundCount, pERound)
        Dim lEventID As Integer = FormMain.mEvent.EventID

        FormMain.mResult.PointDeleteResult(lEventID, pClassId, pTarget - pSrcOffset)
        FormMain.mResult.PointSummaryResultGCup(lEventID, pClassId, pTarget - pSrcOffset, lRoundCount, pERound)
        FormMain.mResult.SelectResultPointGCup(lEventID, pClassId, pTarget - pSrcOffset, pERound)
        SetOrderFromRanking(pTarget, FormMain.mResult.DataTableResultTotalPoint)
    End Sub

    ''' <summary>
    ''' Same delete, sum and select sequence as SetOrderPointLapAndTime, using the BL summary and
    ''' selection.
    ''' </summary>
    Public Sub SetOrderPointBL(pTarget As Integer, pClassId As Integer, pERound As Integer, Optional pSrcOffset As Integer = 1)
        Dim lRoundCount As Integer
        GetPointRoundCounts(lRoundCount, pERound)
        Dim lEventID As Integer = FormMain.mEvent.EventID

        FormMain.mResult.PointDeleteResult(lEventID, pClassId, pTarget - pSrcOffset)
        FormMain.mResult.PointSummaryResultBL(lEventID, pClassId, pTarget - pSrcOffset, lRoundCount, pERound)
        FormMain.mResult.SelectResultPointBL(lEventID, pClassId, pTarget - pSrcOffset, pERound)
        SetOrderFromRanking(pTarget, FormMain.mResult.DataTableResultTotalPoint)
    End Sub

    '各種ランキングからのグリッド順の設定
    Public Sub SetOrderFromRanking(pTarget As Integer, pDataTable As DataTable)
        ' The order is the row position plus 1, so the table's row order becomes the grid order.
        ' Entries missing from the table get no order written by this call.
        Dim lEntryIdList As New List(Of Integer)
        Dim lOrderList As New List(Of Integer)
        For ict As Integer = 0 To pDataTable.Rows.Count - 1
            lEntryIdList.Add(pDataTable.Rows(ict)("id"))
            lOrderList.Add(ict + 1)
        Next
        FormMain.mEvent.UpdateEntryOrderBatch(CType(pTarget, CDecoder_Base.RoundCdType), lEntryIdList, lOrderList)
    End Sub

    '組み分け方式の設定
    Public Sub SetOrderType(pTarget As Integer, pOrderType As CRaceClass.GridOrder)
        ' Only the round and the setting are passed, with no class id, so UpdateClassGridOrder
        ' alone decides which class rows change.
        FormMain.mEvent.UpdateClassGridOrder(CType(pTarget, CDecoder_Base.RoundCdType), pOrderType)
    End Sub

End Class
