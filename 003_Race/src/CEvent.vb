Partial Public Class CEvent
    Public EventID As Integer = 0
    Public EventName As String = "Event Name"
    Public Firstdate As Date = Today
    Public EventDates As Integer = 1
    Public CPRaceCount As Integer = 1
    Public QFRaceCount As Integer = 1
    Public FinalRaceCount As Integer = 1
    Public ClassList As New List(Of CRaceClass)

    Public Sub FindByID(pID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub ReLoad()
        Throw New NotImplementedException()
    End Sub
    Public Sub Write()
        Throw New NotImplementedException()
    End Sub
    Public Sub Update()
        Throw New NotImplementedException()
    End Sub
    Public Sub Delete()
        Throw New NotImplementedException()
    End Sub
    Public Sub Copy()
        Throw New NotImplementedException()
    End Sub
    Public Function GetNewEventId() As Integer
        Throw New NotImplementedException()
    End Function
    Public Function GetClassesTable() As DataTable
        Throw New NotImplementedException()
    End Function
    Public Function GetMaxClassID() As Integer
        Throw New NotImplementedException()
    End Function
    Public Function GetClassNameById(pClassId As Integer) As String
        Throw New NotImplementedException()
    End Function
    Public Sub UpdateClassOrder(pClassIds As List(Of Integer))
        Throw New NotImplementedException()
    End Sub
    Public ReadOnly Property DataTableDriverList As New DataTable
    Public Sub UpdateDriverList(pEventId As Integer, pClassId As Integer)
        Throw New NotImplementedException()
    End Sub
End Class
