''' <summary>
''' One driver of FormHeatEdit, a card in its Panel1: the column is the heat and the row the car
''' number, shifted by the panel's scroll position (FormHeatEdit.AutoScrollPos). Dragged and let go,
''' the card takes Heat and CarNo from where it lies, sets MovedFlg and lets the form tidy up.
''' </summary>
Public Class UserControlDriver

    ' Five heats fill FormHeatEdit's panel (830 wide); its 20 car numbers (carNoMax) fit in height.
    Public Const PitchX As Integer = 165
    Public Const PitchY As Integer = 24
    Public Const CardMargin As Integer = 3
    Private Const HeatMax As Integer = 99
    Private Const CarNoMax As Integer = 20

    Public ID As Integer
    Public MovedFlg As Boolean

    Private mDriverName As String = ""
    Private mTPN As String = ""
    Private mHeat As Integer
    Private mCarNo As Integer

    Private mDragging As Boolean
    Private mDragStart As Point
    Private mStartLocation As Point

    Public Property DriverName As String
        Get
            Return mDriverName
        End Get
        Set(value As String)
            mDriverName = value
            LabelName.Text = value
        End Set
    End Property

    Public Property TPN As String
        Get
            Return mTPN
        End Get
        Set(value As String)
            mTPN = value
            LabelTPN.Text = value
        End Set
    End Property

    Public Property Heat As Integer
        Get
            Return mHeat
        End Get
        Set(value As Integer)
            mHeat = value
            PlaceCard()
        End Set
    End Property

    Public Property CarNo As Integer
        Get
            Return mCarNo
        End Get
        Set(value As Integer)
            mCarNo = value
            PlaceCard()
        End Set
    End Property

    Private Function HeatEdit() As FormHeatEdit
        Return TryCast(FindForm(), FormHeatEdit)
    End Function

    Private Function ScrollPos() As Point
        Dim vForm As FormHeatEdit = HeatEdit()
        If vForm Is Nothing Then Return Point.Empty
        Return vForm.AutoScrollPos
    End Function

    Private Sub PlaceCard()
        Dim vScroll As Point = ScrollPos()
        Location = New Point(CardMargin + (mHeat - 1) * PitchX + vScroll.X, CardMargin + (mCarNo - 1) * PitchY + vScroll.Y)
        ' Finals show their heats as letters, as FormHeatEdit stores them ("Main B" is heat 2).
        Dim vForm As FormHeatEdit = HeatEdit()
        If vForm IsNot Nothing AndAlso vForm.RoundType = CDecoder_Base.RoundCdType.rcFinal AndAlso mHeat >= 1 AndAlso mHeat <= 26 Then
            LabelCarNo.Text = Chr(mHeat + Asc("A"c) - 1) & "-" & mCarNo.ToString
        Else
            LabelCarNo.Text = mHeat.ToString & "-" & mCarNo.ToString
        End If
    End Sub

    ''' <summary>
    ''' Takes the slot under pLocation (the card's place in the panel as seen, scrolled): the nearest
    ''' heat column and car row, within 1 to 99 and 1 to 20. Then the form tidies up.
    ''' </summary>
    Friend Sub DropAt(pLocation As Point)
        Dim vScroll As Point = ScrollPos()
        Dim vHeat As Integer = CInt(Math.Floor((pLocation.X - vScroll.X - CardMargin + PitchX / 2) / PitchX)) + 1
        Dim vCarNo As Integer = CInt(Math.Floor((pLocation.Y - vScroll.Y - CardMargin + PitchY / 2) / PitchY)) + 1
        MovedFlg = True
        mHeat = Math.Min(HeatMax, Math.Max(1, vHeat))
        CarNo = Math.Min(CarNoMax, Math.Max(1, vCarNo))
        Dim vForm As FormHeatEdit = HeatEdit()
        If vForm IsNot Nothing Then vForm.CleanUP()
    End Sub

    Private Sub Card_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, LabelCarNo.MouseDown, LabelName.MouseDown, LabelTPN.MouseDown
        If e.Button <> MouseButtons.Left Then Return
        Dim vForm As FormHeatEdit = HeatEdit()
        If vForm IsNot Nothing Then vForm.ClearBackColor()
        BackColor = Color.LightSkyBlue
        BringToFront()
        mDragging = True
        mDragStart = Control.MousePosition
        mStartLocation = Location
    End Sub

    Private Sub Card_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, LabelCarNo.MouseMove, LabelName.MouseMove, LabelTPN.MouseMove
        If Not mDragging Then Return
        Dim vNow As Point = Control.MousePosition
        Location = New Point(mStartLocation.X + vNow.X - mDragStart.X, mStartLocation.Y + vNow.Y - mDragStart.Y)
    End Sub

    Private Sub Card_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp, LabelCarNo.MouseUp, LabelName.MouseUp, LabelTPN.MouseUp
        If Not mDragging Then Return
        mDragging = False
        If Location <> mStartLocation Then DropAt(Location)
    End Sub

End Class
