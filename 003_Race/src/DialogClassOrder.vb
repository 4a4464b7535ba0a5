''' <summary>
''' Shows each race class as a numbered card in a scrolling panel so the user can set the running
''' order, then returns the class IDs in that order. SetClasses rebuilds the cards and numbers them
''' from 1 in input order. CleanUP renumbers them 1..n after Order values change, and
''' GetOrderedClassIds reads the result. ClassCardList keeps its own record of the cards, separate
''' from Panel1.Controls.
''' </summary>
Public Class DialogClassOrder

    Private ClassCardList As List(Of UserControlClassOrder) = New List(Of UserControlClassOrder)

    Public ReadOnly Property AutoScrollPos() As Point
        Get
            Return Panel1.AutoScrollPosition
        End Get

    End Property

    Public Sub SetClasses(pClassList As List(Of CRaceClass))

        'コントロールを消す
        ClearCards()

        'コントロールを作成してクラスを追加する
        For i As Integer = 0 To pClassList.Count - 1
            Dim LCard As UserControlClassOrder = New UserControlClassOrder
            ClassCardList.Add(LCard)
            Panel1.Controls.Add(LCard)

            LCard.ID = pClassList(i).ID
            LCard.ClassName = pClassList(i).ClassName
            ' Orders start at 1, so the first class gets 1 and the third gets 3.
            LCard.Order = i + 1
            LCard.BringToFront()
        Next i

    End Sub


    Public Function GetOrderedClassIds() As List(Of Integer)
        ' Sorts a copy, so ClassCardList keeps its insertion order.
        Dim LSortedCards As List(Of UserControlClassOrder) = New List(Of UserControlClassOrder)(ClassCardList)

        LSortedCards.Sort(Function(a, b) a.Order.CompareTo(b.Order)) '走行順にソートする

        Dim LClassIds As New List(Of Integer)()

        For i As Integer = 0 To LSortedCards.Count - 1
            LClassIds.Add(LSortedCards(i).ID)
        Next

        Return LClassIds

    End Function

    Private Sub ClearCards()

        For i As Integer = 0 To ClassCardList.Count - 1
            ' Disposing a card also removes it from Panel1, so only the list needs clearing
            ' afterwards.
            ClassCardList(i).Dispose()
        Next

        ClassCardList.Clear()

    End Sub

    Public Sub ClearBackColor()

        For i As Integer = 0 To ClassCardList.Count - 1
            ClassCardList(i).BackColor = SystemColors.ButtonHighlight
        Next

    End Sub

    Public Sub CleanUP()
        Dim LPoint As Point = Panel1.AutoScrollPosition

        ' Scrolls to the origin while cards are renumbered. The saved position is restored after
        ' the loop.
        Panel1.AutoScrollPosition = New Point(0, 0)

        Dim LSortedCards As List(Of UserControlClassOrder) = New List(Of UserControlClassOrder)(ClassCardList)

        ' When two cards have the same Order, the one with MovedFlg set sorts first. For example,
        ' a card moved to 2 comes before the old card 2, and that old card is renumbered to 3.
        LSortedCards.Sort(Function(a, b)
                           If a.Order <> b.Order Then
                               Return a.Order.CompareTo(b.Order)
                           ElseIf a.MovedFlg <> b.MovedFlg Then
                               Return If(a.MovedFlg, -1, 1)
                           Else
                               Return 0
                           End If
                       End Function) '走行順にソートする

        '移動フラグをクリアする、UserControlClassOrderの順序を並び替える
        For i As Integer = 0 To LSortedCards.Count - 1
            LSortedCards(i).Order = i + 1
            LSortedCards(i).MovedFlg = False
        Next

        ' AutoScrollPosition reads back as negative offsets, so negating them restores the earlier
        ' scroll.
        Panel1.AutoScrollPosition = New Point(0 - LPoint.X, 0 - LPoint.Y)

    End Sub


    'OKボタン押下
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click

        '予選順序＆予選フラグ確定
        DialogResult = DialogResult.OK
        Close()

    End Sub

    'キャンセルボタン押下
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click

        DialogResult = DialogResult.Cancel
        Close()

    End Sub

End Class
