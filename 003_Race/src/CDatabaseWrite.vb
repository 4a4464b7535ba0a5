Partial Public Class CDatabaseWrite
    Public Function InsertEntry(pEventId As Integer, pClassId As Integer, pTpNo As String, pDriverName As String, pDriverSub As String, pDriverTeam As String,
                                pCPOrder As Integer, pCPHeat As String, pCPCarNo As Integer, pQFOrder As Integer, pQFHeat As String, pQFCarNo As Integer,
                                pFinalOrder As Integer, pFinalHeat As String, pFinalCarNo As Integer) As Integer
        Throw New NotImplementedException()
    End Function
    Public Sub UpdateEntry(pDriver As CRaceDriver)
        Throw New NotImplementedException()
    End Sub
    Public Sub DeleteEntry(pId As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub DeleteEntriesByClass(pEventId As Integer, pClassId As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub InsertSuggestHide(pTpNo As String, pDriverName As String, pDriverSub As String, pDriverTeam As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub DeleteSuggestHide(pTpNo As String, pDriverName As String, pDriverSub As String, pDriverTeam As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub InsertResultPointBatch(pList As List(Of PointResult))
        Throw New NotImplementedException()
    End Sub
    Public Sub DeleteResultPoint(pEventId As Integer, pClassId As Integer, pRoundCd As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Sub ReplaceSchedule(pEventId As Integer, pRowTypes As List(Of Integer), pRoundCds As List(Of Integer), pRoundNums As List(Of Integer), pClassIds As List(Of Integer),
                               pHeats As List(Of String), pDispNames As List(Of String), pDurations As List(Of Integer), pStartTimes As List(Of String))
        Throw New NotImplementedException()
    End Sub
    Public Sub UpsertScheduleConf(pEventId As Integer, pInterchangeMin As Integer, pFingerprint As String)
        Throw New NotImplementedException()
    End Sub
End Class
