Public Class DialogEventClass
    Inherits System.Windows.Forms.Form
    Public Sub InitInfo(pClass As CRaceClass)
        Throw New NotImplementedException()
    End Sub
End Class
