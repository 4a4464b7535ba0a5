Public Class DialogEventList
    Inherits System.Windows.Forms.Form
    Public SelectedID As Integer
    Public CopyFlg As Boolean
End Class
