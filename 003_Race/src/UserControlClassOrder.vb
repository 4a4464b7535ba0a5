Public Class UserControlClassOrder
    Inherits System.Windows.Forms.UserControl
    Public ID As Integer
    Public ClassName As String
    Public Order As Integer
    Public MovedFlg As Boolean
End Class
