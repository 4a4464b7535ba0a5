''' <summary>
''' Arranges the finals of all classes in one running order. SetItems takes them as
''' GetFinalOrderLayout gives them, shown column by column and top to bottom (Col, then Row); Up
''' and Down move the selected final. GetLayout gives them back in that order, all in column 0
''' with Row counting from 0.
''' </summary>
Public Class DialogFinalOrder

    Private mItems As New List(Of CRunSeqItem)

    Public Sub SetItems(pItems As List(Of CRunSeqItem))
        mItems = pItems.OrderBy(Function(x) x.Col).ThenBy(Function(x) x.Row).ToList()
        ListBoxFinal.Items.Clear()
        For Each vItem As CRunSeqItem In mItems
            ListBoxFinal.Items.Add(ItemText(vItem))
        Next
        If ListBoxFinal.Items.Count > 0 Then ListBoxFinal.SelectedIndex = 0
    End Sub

    Public Function GetLayout() As List(Of CRunSeqItem)
        For i As Integer = 0 To mItems.Count - 1
            mItems(i).Col = 0
            mItems(i).Row = i
        Next
        Return New List(Of CRunSeqItem)(mItems)
    End Function

    Private Shared Function ItemText(pItem As CRunSeqItem) As String
        Return pItem.ClassName & "   " & pItem.HeatName
    End Function

    ''' <summary>Swaps the selected final with its neighbour pStep away (-1 up, 1 down).</summary>
    Private Sub MoveSelected(pStep As Integer)
        Dim vFrom As Integer = ListBoxFinal.SelectedIndex
        Dim vTo As Integer = vFrom + pStep
        If vFrom = -1 OrElse vTo < 0 OrElse vTo >= mItems.Count Then Return
        Dim vItem As CRunSeqItem = mItems(vFrom)
        mItems(vFrom) = mItems(vTo)
        mItems(vTo) = vItem
        ListBoxFinal.Items(vFrom) = ItemText(mItems(vFrom))
        ListBoxFinal.Items(vTo) = ItemText(mItems(vTo))
        ListBoxFinal.SelectedIndex = vTo
    End Sub

    Private Sub ButtonUp_Click(sender As Object, e As EventArgs) Handles ButtonUp.Click
        MoveSelected(-1)
    End Sub

    Private Sub ButtonDown_Click(sender As Object, e As EventArgs) Handles ButtonDown.Click
        MoveSelected(1)
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        DialogResult = DialogResult.OK
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
