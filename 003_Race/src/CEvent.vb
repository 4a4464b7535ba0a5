''' <summary>
''' The event in hand (FormMain.mEvent): its settings and its classes in running order. EventID 0
''' means no event is loaded.
''' </summary>
Partial Public Class CEvent
    Public EventID As Integer
    Public EventName As String
    Public Firstdate As Date
    Public EventDates As Integer
    Public CPRaceCount As Integer
    Public QFRaceCount As Integer
    Public FinalRaceCount As Integer
    Public ClassList As New List(Of CRaceClass)

    Public Sub New()
        Clear()
    End Sub

    ''' <summary>No event: FormEvent shows these values, so each count stays within its combo.</summary>
    Private Sub Clear()
        EventID = 0
        EventName = "Event Name"
        Firstdate = Today
        EventDates = 1
        CPRaceCount = 1
        QFRaceCount = 1
        FinalRaceCount = 1
        ClassList.Clear()
    End Sub

    ''' <summary>Loads the event and its classes; an unknown ID leaves no event loaded.</summary>
    Public Sub FindByID(pID As Integer)
        Dim vTable As DataTable = FormMain.mDecoder.mDB_UI_ReadOnly.SelectEvent(pID)
        Clear()
        If vTable.Rows.Count = 0 Then Return
        With vTable.Rows(0)
            EventID = pID
            EventName = .Item("event_name").ToString
            If Not IsDBNull(.Item("first_date")) Then
                Firstdate = Date.ParseExact(.Item("first_date").ToString, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
            End If
            EventDates = CInt(.Item("event_dates"))
            CPRaceCount = CInt(.Item("cp_race_count"))
            QFRaceCount = CInt(.Item("qf_race_count"))
            FinalRaceCount = CInt(.Item("final_race_count"))
        End With
        For Each vRow As DataRow In GetClassesTable().Rows
            ClassList.Add(ClassFromRow(vRow))
        Next
    End Sub

    Private Function ClassFromRow(pRow As DataRow) As CRaceClass
        Dim vClass As New CRaceClass
        With vClass
            .EventId = CInt(pRow("event_id"))
            .ID = CInt(pRow("id"))
            .ClassName = pRow("class_name").ToString
            .CPRaceMode = pRow("cp_race_mode")
            .CPRaceTime = pRow("cp_race_time")
            .CPRaceType = pRow("cp_race_type")
            .CPStartType = pRow("cp_start_type")
            .CPHeatMaxSize = pRow("cp_heat_max_size")
            .CPHeatCount = pRow("cp_heat_count")
            .CPGridOrder = pRow("cp_grid_order")
            .CPPointNumber = pRow("cp_point_num")
            .QFRaceMode = pRow("qf_race_mode")
            .QFRaceTime = pRow("qf_race_time")
            .QFRaceType = pRow("qf_race_type")
            .QFStartType = pRow("qf_start_type")
            .QFHeatMaxSize = pRow("qf_heat_max_size")
            .QFHeatCount = pRow("qf_heat_count")
            .QFGridOrder = pRow("qf_grid_order")
            .QFPointNumber = pRow("qf_point_num")
            .FinalRaceMode = pRow("final_race_mode")
            .FinalRaceTime = pRow("final_race_time")
            .FinalRaceTimeA = pRow("final_race_time_a")
            .FinalRaceType = pRow("final_race_type")
            .FinalStartType = pRow("final_start_type")
            .FinalHeatMaxSizeA = pRow("final_heat_max_size_a")
            .FinalHeatMaxSize = pRow("final_heat_max_size")
            .FinalHeatCount = pRow("final_heat_count")
            .FinalGridOrder = pRow("final_grid_order")
            .FinalPointNumber = pRow("final_point_num")
        End With
        Return vClass
    End Function

    Public Sub ReLoad()
        FindByID(EventID)
    End Sub

    ''' <summary>Stores the event under its EventID (from GetNewEventId, or Copy's).</summary>
    Public Sub Write()
        FormMain.mDecoder.mDB_PassData.WriteEvent(Me)
    End Sub

    Public Sub Update()
        FormMain.mDecoder.mDB_PassData.UpdateEvent(Me)
    End Sub

    ''' <summary>Removes the event with all of its rows; afterwards no event is loaded.</summary>
    Public Sub Delete()
        FormMain.mDecoder.mDB_PassData.DeleteEvent(EventID)
        Clear()
    End Sub

    ''' <summary>The loaded event becomes a new stored event with a new ID and copies of its classes and entries.</summary>
    Public Sub Copy()
        Dim vFromId As Integer = EventID
        EventID = GetNewEventId()
        FormMain.mDecoder.mDB_PassData.WriteEvent(Me)
        FormMain.mDecoder.mDB_PassData.CopyEventClassesAndEntries(vFromId, EventID)
        ReLoad()
    End Sub

    Public Function GetNewEventId() As Integer
        Return FormMain.mDecoder.mDB_UI_ReadOnly.SelectNewEventId()
    End Function

    Public Function GetClassesTable() As DataTable
        Return FormMain.mDecoder.mDB_UI_ReadOnly.SelectClasses(EventID)
    End Function

    ''' <summary>The highest class ID of this event (0 when it has none); class IDs are per event.</summary>
    Public Function GetMaxClassID() As Integer
        Return FormMain.mDecoder.mDB_UI_ReadOnly.SelectMaxClassId(EventID)
    End Function

    Public Function GetClassNameById(pClassId As Integer) As String
        Return FormMain.mDecoder.mDB_UI_ReadOnly.SelectClassName(EventID, pClassId)
    End Function

    ''' <summary>Stores the running order; ReLoad brings ClassList into it.</summary>
    Public Sub UpdateClassOrder(pClassIds As List(Of Integer))
        FormMain.mDecoder.mDB_PassData.UpdateClassOrder(EventID, pClassIds)
    End Sub

    Public ReadOnly Property DataTableDriverList As New DataTable
    ''' <summary>Refills DataTableDriverList (the same table, so a bound grid follows) with the class's entries.</summary>
    Public Sub UpdateDriverList(pEventId As Integer, pClassId As Integer)
        DataTableDriverList.Clear()
        DataTableDriverList.Merge(FormMain.mDecoder.mDB_UI_ReadOnly.SelectDriverList(pEventId, pClassId))
    End Sub
End Class
