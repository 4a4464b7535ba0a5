''' <summary>
''' One class of DialogClassOrder, a card in its Panel1 whose row is Order (from 1), shifted by the
''' panel's scroll position. Dragged and let go, the card takes Order from where it lies, sets
''' MovedFlg and lets the dialog renumber the cards (DialogClassOrder.CleanUP).
''' </summary>
Public Class UserControlClassOrder

    Public Const PitchY As Integer = 28
    Public Const CardMargin As Integer = 4

    Public ID As Integer
    Public MovedFlg As Boolean

    Private mClassName As String = ""
    Private mOrder As Integer

    Private mDragging As Boolean
    Private mDragStart As Point
    Private mStartLocation As Point

    Public Property ClassName As String
        Get
            Return mClassName
        End Get
        Set(value As String)
            mClassName = value
            LabelName.Text = value
        End Set
    End Property

    Public Property Order As Integer
        Get
            Return mOrder
        End Get
        Set(value As Integer)
            mOrder = value
            LabelOrder.Text = value.ToString
            Location = New Point(CardMargin + ScrollPos().X, CardMargin + (value - 1) * PitchY + ScrollPos().Y)
        End Set
    End Property

    Private Function ClassOrder() As DialogClassOrder
        Return TryCast(FindForm(), DialogClassOrder)
    End Function

    Private Function ScrollPos() As Point
        Dim vForm As DialogClassOrder = ClassOrder()
        If vForm Is Nothing Then Return Point.Empty
        Return vForm.AutoScrollPos
    End Function

    ''' <summary>
    ''' Takes the row under pLocation (the card's place in the panel as seen, scrolled), at least 1.
    ''' Then the dialog renumbers the cards.
    ''' </summary>
    Friend Sub DropAt(pLocation As Point)
        Dim vOrder As Integer = CInt(Math.Floor((pLocation.Y - ScrollPos().Y - CardMargin + PitchY / 2) / PitchY)) + 1
        MovedFlg = True
        Order = Math.Max(1, vOrder)
        Dim vForm As DialogClassOrder = ClassOrder()
        If vForm IsNot Nothing Then vForm.CleanUP()
    End Sub

    Private Sub Card_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, LabelOrder.MouseDown, LabelName.MouseDown
        If e.Button <> MouseButtons.Left Then Return
        Dim vForm As DialogClassOrder = ClassOrder()
        If vForm IsNot Nothing Then vForm.ClearBackColor()
        BackColor = Color.LightSkyBlue
        BringToFront()
        mDragging = True
        mDragStart = Control.MousePosition
        mStartLocation = Location
    End Sub

    Private Sub Card_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, LabelOrder.MouseMove, LabelName.MouseMove
        If Not mDragging Then Return
        Location = New Point(mStartLocation.X, mStartLocation.Y + Control.MousePosition.Y - mDragStart.Y)
    End Sub

    Private Sub Card_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp, LabelOrder.MouseUp, LabelName.MouseUp
        If Not mDragging Then Return
        mDragging = False
        If Location <> mStartLocation Then DropAt(Location)
    End Sub

End Class
