''' <summary>The stored events for DialogEventList.</summary>
Partial Public Class CDatabaseRead
    ''' <summary>id, event_name and first_date of every event, the earliest first.</summary>
    Public Function SelectEvents() As DataTable
        Return Query("SELECT id, event_name, first_date FROM events ORDER BY first_date, id")
    End Function
End Class
