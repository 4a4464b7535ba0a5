' Drag-style editor for the heat and car number of every entry in one class and round. The caller
' sets EventID, ClassID and RoundType, and on Shown the entries become UserControlDriver controls
' in Panel1. Fix99 numbers the entries parked at heat 99, then CleanUP compacts the layout: gaps
' in car numbers, then empty heats, then duplicate slots. On OK, each entry's heat goes back to a
' "Heat n" or "Main X" label and is saved in one batch along with the class's highest heat. Cancel
' saves nothing.
Option Explicit On

Public Class FormHeatEdit

    Public EventID As Integer
    Public ClassID As Integer
    Public RoundType As CDecoder_Base.RoundCdType

    ''' <summary>
    ''' One control per entry. The index into this list is what findDriverIndex returns.
    ''' </summary>
    Private DriverList As New List(Of UserControlDriver)
    ''' <summary>
    ''' Bounds of the heat and car-number grid scanned by the clean-up passes. Car numbers above 20
    ''' are not visited.
    ''' </summary>
    Private heatMax As Integer = 99
    Private carNoMax As Integer = 20

    Public ReadOnly Property AutoScrollPos As Point
        Get
            Return Panel1.AutoScrollPosition
        End Get
    End Property

#Region "Private Function"

    Private Sub SetDriver()

        ClearDriver()
        Dim driverTable As DataTable = FormMain.mEvent.SelectEntryHeatEditList(ClassID, RoundType)
        For i As Integer = 0 To driverTable.Rows.Count - 1
            With driverTable.Rows(i)
                AddDriver(CInt(.Item("id")),
                          CStr(.Item("driver_name")),
                          CStr(.Item("tp_no")),
                          CStr(.Item("heat")),
                          CInt(.Item("car_no")))
            End With
        Next
        ' The table is only read here, so it is disposed once the controls hold the values.
        driverTable.Dispose()

        Fix99()

    End Sub

    Private Sub UpdateDriver()

        Dim ids As New List(Of Integer)
        Dim heats As New List(Of String)
        Dim nos As New List(Of Integer)

        For Each dr As UserControlDriver In DriverList
            Dim heat As String
            If RoundType = CDecoder_Base.RoundCdType.rcFinal Then
                ' Final heats are lettered: heat 2 gives Chr(2 + 65 - 1) = "B", so "Main B". Other
                ' rounds give "Heat 2".
                heat = "Main " & Chr(dr.Heat + Asc("A"c) - 1)
            Else
                heat = "Heat " & dr.Heat.ToString
            End If
            ids.Add(dr.ID)
            heats.Add(heat)
            nos.Add(dr.CarNo)
        Next

        FormMain.mEvent.UpdateEntryHeatBatch(RoundType, ids, heats, nos)

    End Sub

    Private Sub UpdateClass()
        FormMain.mEvent.UpdateClassHeatCount(ClassID, RoundType, GetHeatMax())
    End Sub

    Private Function GetClassName(ByVal pEventID As Integer, ByVal pClassID As Integer) As String
        Return FormMain.mEvent.GetClassNameById(pClassID)
    End Function

    ''' <summary>
    ''' Highest heat in use, never below 1, even with no entries.
    ''' </summary>
    Private Function GetHeatMax() As Integer
        Dim maxHeat As Integer = 1
        For i As Integer = 0 To DriverList.Count - 1
            If maxHeat < DriverList(i).Heat Then
                maxHeat = DriverList(i).Heat
            End If
        Next
        Return maxHeat
    End Function

    Private Sub AddDriver(ByVal pId As Integer,
                          ByVal pDriverName As String,
                          ByVal pTPN As String,
                          ByVal pHeat As String,
                          ByVal pCarNo As Integer)

        Dim drv As New UserControlDriver
        DriverList.Add(drv)
        Panel1.Controls.Add(drv)
        drv.DriverName = pDriverName
        drv.TPN = pTPN
        ' Turns the stored label into a number. "Heat 3" gives CInt(" 3") = 3, "Main B" gives 66 -
        ' 65 + 1 = 2, and any other label gives 0. The label needs at least four characters for
        ' Substring(0, 4).
        Dim heat As Integer = 0
        If pHeat.Substring(0, 4) = "Heat" Then
            heat = CInt(pHeat.Substring(4))
        End If
        If pHeat.Substring(0, 4) = "Main" Then
            heat = Asc(pHeat.Substring(5, 1)) - Asc("A"c) + 1
        End If
        drv.ID = pId
        drv.Heat = heat
        drv.CarNo = pCarNo
        drv.BringToFront()

    End Sub

    Private Sub ClearDriver()
        For i As Integer = 0 To DriverList.Count - 1
            DriverList(i).Dispose()
        Next
        DriverList.Clear()
    End Sub

    ''' <summary>
    ''' AutoScrollPosition reads back negative offsets but is set with positive ones, so the saved
    ''' position is negated when it is restored. The passes run with the panel scrolled to its
    ''' origin.
    ''' </summary>
    Public Sub CleanUP()
        Dim oldScrollPos As Point
        oldScrollPos = Panel1.AutoScrollPosition
        Panel1.AutoScrollPosition = New Point(0, 0)
        CleanUpUe()
        CleanUpHidari()
        eliminateOverlap()
        ClearMovedFlg()
        Panel1.AutoScrollPosition = New Point(-oldScrollPos.X, -oldScrollPos.Y)
    End Sub

    ''' <summary>
    ''' Closes gaps in car numbers within each heat. For example, heat 1 holding cars 1, 3 and 4
    ''' skips car 2, so offset becomes 1 and cars 3 and 4 become 2 and 3.
    ''' </summary>
    Private Sub CleanUpUe()

        Dim offset As Integer = 0
        Dim DriverIndex As Integer = 0

        For i As Integer = 1 To heatMax
            offset = 0
            For j As Integer = 1 To carNoMax
                DriverIndex = findDriverIndex(i, j)
                If DriverIndex = -1 Then
                    offset += 1
                Else
                    DriverList(DriverIndex).CarNo -= offset
                    DriverIndex = findDriverIndex(i, j)
                    If DriverIndex > 0 Then
                        DriverList(DriverIndex).CarNo -= offset
                    End If
                End If
            Next
        Next

    End Sub

    Public Function findDriverIndex(ByVal pHeat As Integer, ByVal pCarNo As Integer) As Integer

        For i As Integer = 0 To DriverList.Count - 1
            If DriverList(i).Heat = pHeat And DriverList(i).CarNo = pCarNo Then
                Return i
            End If
        Next
        Return -1

    End Function

    ''' <summary>
    ''' Removes empty heats by moving each later heat down by the number of empty heats below it.
    ''' With heats 1, 2 and 99 in use, heats 3 to 98 give an offset of 96, so heat 99 becomes heat
    ''' 3.
    ''' </summary>
    Private Sub CleanUpHidari()

        Dim offset As Integer = 0

        For i As Integer = 1 To heatMax
            If isDriverinHeat(i) = False Then
                offset += 1
            End If
            MoveDrivers(i, offset)
        Next

    End Sub

    Public Function isDriverinHeat(ByVal pHeat As Integer) As Boolean

        For i As Integer = 0 To DriverList.Count - 1
            If DriverList(i).Heat = pHeat Then
                Return True
            End If
        Next
        Return False

    End Function

    Private Sub MoveDrivers(ByVal pHeat As Integer, ByVal pOffset As Integer)

        For i As Integer = 0 To DriverList.Count - 1
            If DriverList(i).Heat = pHeat Then
                DriverList(i).Heat -= pOffset
            End If
        Next

    End Sub

    ''' <summary>
    ''' For each slot held by two or more entries, OffsetDrivers moves the later cars up to make
    ''' room.
    ''' </summary>
    Private Sub eliminateOverlap()

        For i As Integer = 1 To heatMax
            For j As Integer = 1 To carNoMax
                If CheckNoDuplicate(i, j) = False Then
                    OffsetDrivers(i, j)
                End If
            Next
        Next

    End Sub

    Private Function CheckNoDuplicate(ByVal pHeat As Integer, ByVal pCarNo As Integer) As Boolean

        Dim count As Integer = 0
        For i As Integer = 0 To DriverList.Count - 1
            If DriverList(i).Heat = pHeat And DriverList(i).CarNo = pCarNo Then
                count += 1
            End If
        Next

        If count < 2 Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub OffsetDrivers(ByVal pHeat As Integer, ByVal pCarNo As Integer)
        Dim DriverIndex As Integer = 0

        ' Cars above the slot move up by one, starting from the highest, so no car lands on a
        ' number that has not moved yet.
        For i As Integer = carNoMax To pCarNo + 1 Step -1
            DriverIndex = findDriverIndex(pHeat, i)
            If DriverIndex > -1 Then
                DriverList(DriverIndex).CarNo += 1
            End If
        Next
        ' Entries in the slot without MovedFlg also move up, so the entry flagged as moved keeps
        ' the slot.
        For i As Integer = 0 To DriverList.Count - 1
            If DriverList(i).Heat = pHeat And DriverList(i).CarNo = pCarNo AndAlso DriverList(i).MovedFlg = False Then
                DriverList(i).CarNo += 1
            End If
        Next
    End Sub

    Private Sub ClearMovedFlg()
        For i As Integer = 0 To DriverList.Count - 1
            DriverList(i).MovedFlg = False
        Next
    End Sub

    Public Sub ClearBackColor()
        For i As Integer = 0 To DriverList.Count - 1
            DriverList(i).BackColor = SystemColors.ButtonHighlight
        Next
    End Sub

    ''' <summary>
    ''' Entries at heat 99 with car 99 are numbered 1, 2, 3 and so on in list order. CleanUpHidari
    ''' then moves them down behind the last used heat.
    ''' </summary>
    Private Sub Fix99()

        Dim indexList As New List(Of Integer)

        For i As Integer = 0 To DriverList.Count - 1
            If DriverList(i).Heat = 99 And DriverList(i).CarNo = 99 Then
                indexList.Add(i)
            End If
        Next
        For i As Integer = 0 To indexList.Count - 1
            DriverList(indexList(i)).CarNo = i + 1
        Next

    End Sub

    Private Sub FormHeatEdit_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        SetDriver()
        CleanUP()

        LabelClass.Text = "Class Name: " & GetClassName(EventID, ClassID)

    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click

        ' Entries are written first, then the class heat count taken from GetHeatMax.
        DialogResult = Windows.Forms.DialogResult.OK
        UpdateDriver()
        UpdateClass()
        Close()

    End Sub

#End Region

End Class
