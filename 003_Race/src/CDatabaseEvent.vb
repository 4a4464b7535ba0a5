''' <summary>The queries of events and classes (CEvent, CRaceClass).</summary>
Partial Public Class CDatabaseRead
End Class

Partial Public Class CDatabaseWrite
    Public Sub InsertClass(pClass As CRaceClass)
        Throw New NotImplementedException()
    End Sub
    Public Sub UpdateClass(pClass As CRaceClass)
        Throw New NotImplementedException()
    End Sub
    Public Sub DeleteClass(pEventId As Integer, pId As Integer)
        Throw New NotImplementedException()
    End Sub
End Class
