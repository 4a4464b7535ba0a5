Public Class UserControlDriver
    Inherits System.Windows.Forms.UserControl
    Public ID As Integer
    Public DriverName As String
    Public TPN As String
    Public Heat As Integer
    Public CarNo As Integer
    Public MovedFlg As Boolean
End Class
