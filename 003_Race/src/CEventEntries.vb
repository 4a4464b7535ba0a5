''' <summary>CEvent's members for grouping, the round grids, heats and running order.</summary>
Partial Public Class CEvent
    Public ReadOnly Property DataTableFinalDriverList As New DataTable
    Public ReadOnly Property DataTableQFDriverList As New DataTable
    Public ReadOnly Property DataTableCPDriverList As New DataTable
    Public Sub UpdateClassHeatCount(pClassId As Integer, pRound As CDecoder_Base.RoundCdType, pCount As Integer)
        FormMain.mDecoder.mDB_PassData.UpdateClassHeatCount(EventID, pClassId, pRound, pCount)
    End Sub
    ''' <summary>Sets the grid order of round pRound for every class of the event.</summary>
    Public Sub UpdateClassGridOrder(pRound As CDecoder_Base.RoundCdType, pOrder As Integer)
        FormMain.mDecoder.mDB_PassData.UpdateClassGridOrder(EventID, pRound, pOrder)
    End Sub
    Public Sub CopyClassHeatCountFromCP(pClassId As Integer)
        FormMain.mDecoder.mDB_PassData.CopyClassHeatCountFromCP(EventID, pClassId)
    End Sub
    Public Sub UpdateCPDriverList(pEventId As Integer, pClassId As Integer)
        FormMain.mDecoder.mDB_UI_ReadOnly.FillRoundDriverList(DataTableCPDriverList, pEventId, pClassId, CDecoder_Base.RoundCdType.rcCP)
    End Sub
    Public Sub UpdateQFDriverList(pEventId As Integer, pClassId As Integer)
        FormMain.mDecoder.mDB_UI_ReadOnly.FillRoundDriverList(DataTableQFDriverList, pEventId, pClassId, CDecoder_Base.RoundCdType.rcQF)
    End Sub
    Public Sub UpdateFinalDriverList(pEventId As Integer, pClassId As Integer)
        FormMain.mDecoder.mDB_UI_ReadOnly.FillRoundDriverList(DataTableFinalDriverList, pEventId, pClassId, CDecoder_Base.RoundCdType.rcFinal)
    End Sub
    Public Function SelectEntriesTable(pClassId As Integer) As DataTable
        Return FormMain.mDecoder.mDB_UI_ReadOnly.SelectEntriesTable(EventID, pClassId)
    End Function
    Public Sub FillEntriesByOrderColumn(pTable As DataTable, pClassId As Integer, pRound As CDecoder_Base.RoundCdType)
        FormMain.mDecoder.mDB_UI_ReadOnly.FillEntriesByOrderColumn(pTable, EventID, pClassId, pRound)
    End Sub
    Public Sub FillEntriesByNameOrder(pTable As DataTable, pClassId As Integer)
        FormMain.mDecoder.mDB_UI_ReadOnly.FillEntriesByNameOrder(pTable, EventID, pClassId)
    End Sub
    ''' <summary>
    ''' The class's heat names of the round (column cp_heat, qf_heat or final_heat) in heat order,
    ''' "Heat 1" to "Heat 10", "Main A" to "Main C"; pDescending True gives them from the last.
    ''' </summary>
    Public Sub FillHeatNames(pTable As DataTable, pClassId As Integer, pRound As CDecoder_Base.RoundCdType, pDescending As Boolean)
        FormMain.mDecoder.mDB_UI_ReadOnly.FillHeatNames(pTable, EventID, pClassId, pRound, pDescending)
    End Sub
    Public Sub FillEntriesByHeat(pTable As DataTable, pClassId As Integer, pRound As CDecoder_Base.RoundCdType, pHeat As String)
        FormMain.mDecoder.mDB_UI_ReadOnly.FillEntriesByHeat(pTable, EventID, pClassId, pRound, pHeat)
    End Sub
    Public Sub UpdateEntryOrderBatch(pRound As CDecoder_Base.RoundCdType, pIds As List(Of Integer), pOrders As List(Of Integer))
        FormMain.mDecoder.mDB_PassData.UpdateEntryOrderBatch(pRound, pIds, pOrders)
    End Sub
    Public Sub UpdateEntryHeatBatch(pRound As CDecoder_Base.RoundCdType, pIds As List(Of Integer), pHeats As List(Of String), pCarNos As List(Of Integer))
        FormMain.mDecoder.mDB_PassData.UpdateEntryHeatBatch(pRound, pIds, pHeats, pCarNos)
    End Sub
    Public Sub CopyEntryHeatFromCP(pClassId As Integer)
        FormMain.mDecoder.mDB_PassData.CopyEntryHeatFromCP(EventID, pClassId)
    End Sub
    Public Function SelectEntryOrderRanking(pClassId As Integer, pSrcRound As Integer, pKind As Integer) As DataTable
        Return FormMain.mDecoder.mDB_UI_ReadOnly.SelectEntryOrderRanking(EventID, pClassId, pSrcRound, pKind)
    End Function
    Public Function SelectEntryHeatEditList(pClassId As Integer, pRound As CDecoder_Base.RoundCdType) As DataTable
        Return FormMain.mDecoder.mDB_UI_ReadOnly.SelectEntryHeatEditList(EventID, pClassId, pRound)
    End Function

    ''' <summary>
    ''' The heats of a round in running order: the classes in ClassList order, each class's heats in
    ''' heat order. Finals follow the saved final order (GetFinalOrderLayout read column by column,
    ''' top to bottom); pFromLast True leaves it aside and gives each class's mains from the last to Main A.
    ''' </summary>
    Public Function GetRunSequence(pRound As CDecoder_Base.RoundCdType, Optional pFromLast As Boolean = False) As List(Of CRunSeqItem)
        If pRound <> CDecoder_Base.RoundCdType.rcFinal Then Return ClassHeats(pRound, False)
        If pFromLast Then Return ClassHeats(pRound, True)
        Return GetFinalOrderLayout().OrderBy(Function(x) x.Col).ThenBy(Function(x) x.Row).ToList()
    End Function

    ''' <summary>Each class's heats: Col is the class's place in ClassList, Row the heat's place in the class.</summary>
    Private Function ClassHeats(pRound As CDecoder_Base.RoundCdType, pFromLast As Boolean) As List(Of CRunSeqItem)
        Dim vItems As New List(Of CRunSeqItem)
        Dim vHeats As New DataTable
        For vCol As Integer = 0 To ClassList.Count - 1
            FillHeatNames(vHeats, ClassList(vCol).ID, pRound, pFromLast)
            ' "Heat 99" holds the drivers not grouped yet: it is no heat that runs.
            Dim vNames = vHeats.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).Where(Function(h) h <> "Heat 99").ToList()
            For vRow As Integer = 0 To vNames.Count - 1
                vItems.Add(New CRunSeqItem With {.ClassID = ClassList(vCol).ID, .ClassName = ClassList(vCol).ClassName,
                                                 .HeatName = vNames(vRow), .Col = vCol, .Row = vRow})
            Next
        Next
        Return vItems
    End Function

    ''' <summary>
    ''' The finals of all classes with their place (Col, Row) in the final order dialog: the saved
    ''' order, or by default one column a class with its mains from the last to Main A. Heats the
    ''' saved order does not hold (a later grouping made them) follow in a column of their own.
    ''' </summary>
    Public Function GetFinalOrderLayout() As List(Of CRunSeqItem)
        Dim vDefault As List(Of CRunSeqItem) = ClassHeats(CDecoder_Base.RoundCdType.rcFinal, True)
        Dim vSaved As DataTable = FormMain.mDecoder.mDB_UI_ReadOnly.SelectFinalOrder(EventID)
        If vSaved.Rows.Count = 0 Then Return vDefault
        Dim vLayout As New List(Of CRunSeqItem)
        Dim vNextCol As Integer = 0
        For Each vRow As DataRow In vSaved.Rows
            Dim vItem As CRunSeqItem = vDefault.Find(Function(x) x.ClassID = CInt(vRow("class_id")) AndAlso x.HeatName = vRow("heat_name").ToString)
            If vItem Is Nothing Then Continue For
            vDefault.Remove(vItem)
            vItem.Col = CInt(vRow("col"))
            vItem.Row = CInt(vRow("row"))
            vLayout.Add(vItem)
            vNextCol = Math.Max(vNextCol, vItem.Col + 1)
        Next
        For i As Integer = 0 To vDefault.Count - 1
            vDefault(i).Col = vNextCol
            vDefault(i).Row = i
            vLayout.Add(vDefault(i))
        Next
        Return vLayout
    End Function
    Public Sub SaveFinalOrder(pItems As List(Of CRunSeqItem))
        FormMain.mDecoder.mDB_PassData.ReplaceFinalOrder(EventID, pItems)
    End Sub
End Class
