Public Class DialogGroupingOrder
    Inherits System.Windows.Forms.Form
    Friend WithEvents ComboBoxOrder As New ComboBox
End Class
