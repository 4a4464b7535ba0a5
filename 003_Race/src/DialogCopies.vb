Public Class DialogCopies
    Inherits System.Windows.Forms.Form
    Public Function GetCopies() As Integer
        Throw New NotImplementedException()
    End Function
    Public Function GetPrinterName() As String
        Throw New NotImplementedException()
    End Function
End Class
