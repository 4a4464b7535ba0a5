Public Class DialogEventDriver
    Inherits System.Windows.Forms.Form
    Public NewFlg As Boolean
    Friend WithEvents TextBoxClassName As New TextBox
    Public Sub InitInfo(pDriver As CRaceDriver)
        Throw New NotImplementedException()
    End Sub
End Class
