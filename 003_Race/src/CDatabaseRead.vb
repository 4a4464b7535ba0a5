Partial Public Class CDatabaseRead
    Public Function SelectEntryById(pId As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Function SelectEntry(pEventId As Integer, pClassId As Integer, pTpNo As String) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Function SelectEntries(pEventId As Integer, pClassId As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Function SuggestDrivers(pTpNo As String, pDriverName As String, pDriverSub As String, pDriverTeam As String, pHideDeleted As Boolean) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Function SelectSessionsByRound(pEventId As Integer, pClassId As Integer, pRoundCd As Integer, pRoundNum As Integer, pKind As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Function SelectResultByRound(pEventId As Integer, pClassId As Integer, pRoundCd As Integer, pRoundNum As Integer, pSortKind As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Function SelectResultTotal(pEventId As Integer, pClassId As Integer, pRoundCd As Integer, pSortKind As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Function SelectResultPoint(pEventId As Integer, pClassId As Integer, pRoundCd As Integer, pERoundCount As Integer, pKind As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Function SelectScheduleConf(pEventId As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Function SelectSchedule(pEventId As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
End Class
