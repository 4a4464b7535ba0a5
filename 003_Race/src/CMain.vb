Option Explicit On
Option Strict On

''' <summary>
''' Holds the three lap check tables, filled step by step: the drivers of a class, then one
''' transponder's sessions, then one session's laps.
''' </summary>
Public Class CLapCheck 'メインウィンドウ ラップチェック
    Private _dbRead As CDatabaseRead

    ''' <summary>
    ''' The tables start empty, so the properties return a table, not Nothing, before the first
    ''' select.
    ''' </summary>
    Private _dataTableDriver As New DataTable
    Private _dataTableSession As New DataTable
    Private _dataTableLap As New DataTable

    ''' <summary>
    ''' Returns the reference held at this moment; after a select, callers must read the property
    ''' again to see the new table.
    ''' </summary>
    Public ReadOnly Property DataTableDriver As DataTable
        Get
            Return Me._dataTableDriver

        End Get
    End Property
    Public ReadOnly Property DataTableSession As DataTable
        Get
            Return Me._dataTableSession

        End Get
    End Property
    Public ReadOnly Property DataTableLap As DataTable
        Get
            Return Me._dataTableLap

        End Get
    End Property
    ''' <summary>
    ''' The read object is captured once here, unlike CMain, which looks it up on the decoder on
    ''' every call.
    ''' </summary>
    Public Sub New(pDbRead As CDatabaseRead)
        Me._dbRead = pDbRead

    End Sub
    ''' <summary>
    ''' Only EventID is taken from pRaceIdent. The class comes from pClassID, not
    ''' pRaceIdent.ClassID.
    ''' </summary>
    Public Sub SelectDriverByClassID(pRaceIdent As CRaceIdentify, pClassID As Integer)
        ' Each select replaces the table reference. Anything bound to the previous DataTable keeps
        ' the old rows until it reads the property again.
        Me._dataTableDriver = Me._dbRead.SelectLapCheckDrivers(pRaceIdent.EventID, pClassID)

    End Sub
    ''' <summary>
    ''' As with drivers, only EventID is taken from pRaceIdent; pClassID and pTPN narrow the
    ''' sessions to one class and one transponder.
    ''' </summary>
    Public Sub SelectSessionByTPN(pRaceIdent As CRaceIdentify, pClassID As Integer, pTPN As String)
        Me._dataTableSession = Me._dbRead.SelectLapCheckSessions(pRaceIdent.EventID, pClassID, pTPN)

    End Sub
    ''' <summary>
    ''' The session id is the one key; no event or class is passed.
    ''' </summary>
    Public Sub SelectLapBySessionID(pSessionID As Integer)
        Me._dataTableLap = Me._dbRead.SelectLapCheckLaps(pSessionID)

    End Sub
End Class
''' <summary>
''' Forwards each call to the decoder's database objects: reads to DbRead, writes to DbWrite, noise
''' queries to mDB_Noise; it keeps no state of its own.
''' </summary>
Public Class CMain
    ''' <summary>
    ''' Resolved on every access, so calls use whatever read object the decoder holds at that
    ''' moment.
    ''' </summary>
    Private ReadOnly Property DbRead As CDatabaseRead
        Get
            Return FormMain.mDecoder.mDB_UI_ReadOnly

        End Get
    End Property
    Private ReadOnly Property DbWrite As CDatabaseWrite
        Get
            ' Looked up on each access, as DbRead is.
            Return FormMain.mDecoder.mDB_PassData

        End Get
    End Property
    ''' <summary>
    ''' The race identity is split into its fields so the read object gets event, class, round,
    ''' round number and heat separately.
    ''' </summary>
    Public Sub FillTimingBoardMain(pDataTable As DataTable, pRaceIdent As CRaceIdentify, pRaceTime As Integer, pSortKind As Integer)
        ' RoundCD is passed as its integer value, as in the other round-based queries here.
        Me.DbRead.FillTimingBoardMain(pDataTable,
                                      pRaceIdent.EventID,
                                      pRaceIdent.ClassID, CInt(pRaceIdent.RoundCD), pRaceIdent.RoundNum, pRaceIdent.HeatName, pRaceTime, pSortKind)

    End Sub
    ''' <summary>
    ''' pRoundCd already arrives as an integer here, so the caller does the conversion.
    ''' </summary>
    Public Sub FillResultCompareBest(pDataTable As DataTable, pEventId As Integer, pClassId As Integer, pRoundCd As Integer, pKind As Integer)
        Me.DbRead.FillResultCompareBest(pDataTable, pEventId, pClassId, pRoundCd, pKind)

    End Sub
    Public Sub FillResultComparePoint(pDataTable As DataTable, pEventId As Integer, pClassId As Integer, pRoundCd As Integer, pRoundNum As Integer, pKind As Integer)
        Me.DbRead.FillResultComparePoint(pDataTable, pEventId, pClassId, pRoundCd, pRoundNum, pKind)

    End Sub
    ''' <summary>
    ''' Goes to the write object, not DbRead, and passes the whole CRaceIdentify.
    ''' </summary>
    Public Function IsRestart(pRaceIdent As CRaceIdentify) As Boolean
        Return Me.DbWrite.IsRestart(pRaceIdent)

    End Function
    Public Sub DeleteHeaderData(pRaceIdent As CRaceIdentify)
        Me.DbWrite.DeleteHeaderData(pRaceIdent)

    End Sub
    Public Sub WriteCarNo(pRaceIdent As CRaceIdentify)
        Me.DbWrite.WriteCarNo(pRaceIdent)

    End Sub
    ''' <summary>
    ''' Takes event, class and round code but no round number or heat.
    ''' </summary>
    Public Sub SummarizeResultBest(pEventId As Integer, pClassId As Integer, pRoundCd As Integer)
        Me.DbWrite.SummarizeResultBest(pEventId, pClassId, pRoundCd)

    End Sub
    ''' <summary>
    ''' EventID and EventName come from pEvent itself; class, round and heat come from
    ''' pEvent.RaceIdentify.
    ''' </summary>
    Public Sub SaveCurrentRaceParams(pEvent As CEvent)
        ' Names and values are paired by position. Both lists must keep the same order and length.
        Dim vParamNameList As New List(Of String) From {"CurEventId", "CurEventName", "CurClassID", "CurClassName", "CurRoundCd", "CurRoundNum",
            "CurRoundName", "CurHeatName"}
        ' RoundCD is saved as its integer value, not its enum name.
        Dim vParamValueList As New List(Of String) From {pEvent.EventID.ToString, pEvent.EventName, pEvent.RaceIdentify.ClassID.ToString,
            pEvent.RaceIdentify.ClassName, CInt(pEvent.RaceIdentify.RoundCD).ToString, pEvent.RaceIdentify.RoundNum.ToString,
            pEvent.RaceIdentify.RoundName, pEvent.RaceIdentify.HeatName}

        ' As an example, RoundCD rcQF is stored as "1" under "CurRoundCd", the fifth name matching
        ' the fifth value.
        Me.DbWrite.SetParamBatch(vParamNameList, vParamValueList)

    End Sub
    Public Sub UpdateSessionAdjust(pSessionId As Integer, pLapAdj As Integer, pTimeAdjSec As Integer)
        ' pTimeAdjSec goes on under the same position, next to the lap adjustment, to
        ' UpdateSessionHAdjust.
        Me.DbWrite.UpdateSessionHAdjust(pSessionId, pLapAdj, pTimeAdjSec)

    End Sub
    Public Sub UpdateSessionDelete(pSessionId As Integer, pDeleteFlg As Integer)
        ' The flag is passed on as an integer as given.
        Me.DbWrite.UpdateSessionHDelete(pSessionId, pDeleteFlg)

    End Sub
    Public Function IsExistTPN(pTPN As String, pRaceIdent As CRaceIdentify) As Boolean
        Return Me.DbRead.IsExistTPN(pTPN, pRaceIdent)

    End Function
    ''' <summary>
    ''' The change is bounded by event and class; other events and classes are not passed.
    ''' </summary>
    Public Sub ChangeTPN(pFromTPN As String, pToTPN As String, pEventId As Integer, pClassId As Integer)
        Me.DbWrite.ChangeTPN(pFromTPN, pToTPN, pEventId, pClassId)

    End Sub
    Public Sub ChangeHeat(pRaceIdent As CRaceIdentify, pTPN As String, pCarNo As Integer)
        Me.DbWrite.ChangeHeat(pRaceIdent, pTPN, pCarNo)

    End Sub
    ''' <summary>
    ''' RoundCD is converted to its integer value, as in the other round-based queries here.
    ''' </summary>
    Public Function SelectStartListByCarNo(pRaceIdent As CRaceIdentify) As DataTable
        Return Me.DbRead.SelectStartListByCarNo(pRaceIdent.EventID, pRaceIdent.ClassID, CInt(pRaceIdent.RoundCD), pRaceIdent.RoundNum,
                                                pRaceIdent.HeatName)

    End Function
    ''' <summary>
    ''' Same race fields as SelectStartListByCarNo, plus pSortKind for the order.
    ''' </summary>
    Public Function SelectStartListByLastRound(pRaceIdent As CRaceIdentify, pSortKind As Integer) As DataTable
        Return Me.DbRead.SelectStartListByLastRound(pRaceIdent.EventID, pRaceIdent.ClassID, CInt(pRaceIdent.RoundCD), pRaceIdent.RoundNum,
                                                    pRaceIdent.HeatName, pSortKind)

    End Function
    Public Function SelectEntry(pEventId As Integer, pClassId As Integer, pTpNo As String) As DataTable
        Return Me.DbRead.SelectEntry(pEventId, pClassId, pTpNo)

    End Function
    Public Sub FillSessionLaps(pDataTable As DataTable, pSessionId As Integer)
        Me.DbRead.FillSessionLaps(pDataTable, pSessionId)

    End Sub
    ''' <summary>
    ''' Takes the race fields as loose values, not a CRaceIdentify.
    ''' </summary>
    Public Function GetMaxLaps(pEventId As Integer, pClassId As Integer, pRoundCd As Integer, pRoundNum As Integer, pHeat As String) As Integer
        Return Me.DbRead.GetMaxLaps(pEventId, pClassId, pRoundCd, pRoundNum, pHeat)

    End Function
    Public Function SelectSessionDates(pDays As Integer) As DataTable
        Return Me.DbRead.SelectSessionDates(pDays)

    End Function
    Public Function SelectSessionClassNames(pEventId As Integer) As DataTable
        Return Me.DbRead.SelectSessionClassNames(pEventId)

    End Function
    Public Function SelectBestLapDrivers(pEventId As Integer, pClassName As String, pSecretMode As Boolean) As DataTable
        Return Me.DbRead.SelectBestLapDrivers(pEventId, pClassName, pSecretMode)

    End Function
    Public Function SelectDriverSessionHistory(pTpNo As String, pEventId As Integer) As DataTable
        Return Me.DbRead.SelectDriverSessionHistory(pTpNo, pEventId)

    End Function
    Public Function SelectSignalStrength(pDate As String) As DataTable
        Return Me.DbRead.SelectSignalStrength(pDate)

    End Function
    Public Function SelectLapChartDrivers(pRaceIdent As CRaceIdentify, pOrderKind As Integer, pWithAveLap As Boolean) As DataTable
        ' pOrderKind and pWithAveLap are passed on after the unpacked race fields.
        Return Me.DbRead.SelectLapChartDrivers(pRaceIdent.EventID, pRaceIdent.ClassID, CInt(pRaceIdent.RoundCD), pRaceIdent.RoundNum,
                                               pRaceIdent.HeatName, pOrderKind, pWithAveLap)

    End Function
    Public Function SelectSessionLapTimes(pSessionId As Integer) As DataTable
        Return Me.DbRead.SelectSessionLapTimes(pSessionId)

    End Function
    ''' <summary>
    ''' Noise queries go to mDB_Noise, not to the DbRead object used by the other queries.
    ''' </summary>
    Public Function SelectNoiseData(pDate As String) As DataTable
        ' Reached through FormMain.mDecoder on each call, like DbRead.
        Return FormMain.mDecoder.mDB_Noise.SelectNoiseData(pDate)

    End Function
    Public Function SelectNoiseDates(pDays As Integer) As DataTable
        ' pDays goes to the noise object, as pDays goes to DbRead in SelectSessionDates.
        Return FormMain.mDecoder.mDB_Noise.SelectNoiseDates(pDays)

    End Function
End Class
