Public Class DialogEvent
    Inherits System.Windows.Forms.Form
    Public Sub InitInfo(pEvent As CEvent)
        Throw New NotImplementedException()
    End Sub
End Class
