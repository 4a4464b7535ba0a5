''' <summary>
''' Asks how drivers are ordered before grouping: ComboBoxOrder index 0 is entry order, 1 a random
''' draw.
''' </summary>
Public Class DialogGroupingOrder

    Public Sub New()
        InitializeComponent()
        ComboBoxOrder.SelectedIndex = 0
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        DialogResult = DialogResult.OK
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
