Public Class DialogFinalOrder
    Inherits System.Windows.Forms.Form
    Public Sub SetItems(pItems As List(Of CRunSeqItem))
        Throw New NotImplementedException()
    End Sub
    Public Function GetLayout() As List(Of CRunSeqItem)
        Throw New NotImplementedException()
    End Function
End Class
