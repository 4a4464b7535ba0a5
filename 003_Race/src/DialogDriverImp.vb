Public Class DialogDriverImp
    Inherits System.Windows.Forms.Form
    Friend WithEvents TextBoxClassName As New TextBox
    Friend WithEvents TextBoxFileName As New TextBox
End Class
