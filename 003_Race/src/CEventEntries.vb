''' <summary>CEvent's members for grouping, the round grids, heats and running order.</summary>
Partial Public Class CEvent
    Public ReadOnly Property DataTableFinalDriverList As New DataTable
    Public ReadOnly Property DataTableQFDriverList As New DataTable
    Public ReadOnly Property DataTableCPDriverList As New DataTable
    Public Sub UpdateClassHeatCount(pClassId As Integer, pRound As CDecoder_Base.RoundCdType, pCount As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub UpdateClassGridOrder(pRound As CDecoder_Base.RoundCdType, pOrder As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub CopyClassHeatCountFromCP(pClassId As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub UpdateCPDriverList(pEventId As Integer, pClassId As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub UpdateQFDriverList(pEventId As Integer, pClassId As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub UpdateFinalDriverList(pEventId As Integer, pClassId As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Function SelectEntriesTable(pClassId As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Sub FillEntriesByOrderColumn(pTable As DataTable, pClassId As Integer, pRound As CDecoder_Base.RoundCdType)
        Throw New NotImplementedException()
    End Sub
    Public Sub FillEntriesByNameOrder(pTable As DataTable, pClassId As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub FillHeatNames(pTable As DataTable, pClassId As Integer, pRound As CDecoder_Base.RoundCdType, pFlag As Boolean)
        Throw New NotImplementedException()
    End Sub
    Public Sub FillEntriesByHeat(pTable As DataTable, pClassId As Integer, pRound As CDecoder_Base.RoundCdType, pHeat As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub UpdateEntryOrderBatch(pRound As CDecoder_Base.RoundCdType, pIds As List(Of Integer), pOrders As List(Of Integer))
        Throw New NotImplementedException()
    End Sub
    Public Sub UpdateEntryHeatBatch(pRound As CDecoder_Base.RoundCdType, pIds As List(Of Integer), pHeats As List(Of String), pCarNos As List(Of Integer))
        Throw New NotImplementedException()
    End Sub
    Public Sub CopyEntryHeatFromCP(pClassId As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Function SelectEntryOrderRanking(pClassId As Integer, pSrcRound As Integer, pKind As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Function SelectEntryHeatEditList(pClassId As Integer, pRound As CDecoder_Base.RoundCdType) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Function GetRunSequence(pRound As CDecoder_Base.RoundCdType, Optional pFlag As Boolean = False) As List(Of CRunSeqItem)
        Throw New NotImplementedException()
    End Function
    Public Function GetFinalOrderLayout() As List(Of CRunSeqItem)
        Throw New NotImplementedException()
    End Function
    Public Sub SaveFinalOrder(pItems As List(Of CRunSeqItem))
        Throw New NotImplementedException()
    End Sub
End Class
