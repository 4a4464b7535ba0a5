' Plain data classes describe a race class's stage settings, driver entries and identifiers for
' events, run-sequence cells and single races. Persistence goes through FormMain.mDecoder: writes
' use mDB_PassData and reads use mDB_UI_ReadOnly. CRaceDriver fills itself from one entry row,
' inserts and keeps the returned ID, and replaces a class's entries from a tab-delimited file. It
' normalizes character width in names and hides or restores suggestion candidates. Field
' initializers are the values that stay in place when nothing is loaded or a column is null.
Option Explicit On
Option Strict On

''' <summary>
''' Settings for three stages, prefixed CP, QF and Final, each with mode, time, type, start, heat
''' size, heat count, grid order and point number; Write, Update and Delete hand the object or its
''' EventId and ID to mDB_PassData.
''' </summary>
Public Class CRaceClass
    Public Enum RaceMode As Integer
        Practice
        MinRace
        LapRace
    End Enum
    Public Enum StartType As Integer
        Stagger
        Flag
    End Enum
    Public Enum RaceType As Integer
        BestLap
        CBest3Lap
        LapAndTime
        GLap
    End Enum
    Public Enum GridOrder As Integer
        BestLap
        CBest3Lap
        LapAndTime
        PointLapAndTime
        Input
        Untouched
        Random
        PastResult
        PointGLap
        PointBestLap
        FinalPoint
        FinalLapAndTime
        GLap
    End Enum
    Public ID As Integer
    Public ClassName As String = "Class Name"
    Public EventId As Integer
    ''' <summary>
    ''' The mode fields use CDecoder_Base.RaceModeType rather than the RaceMode enum declared above.
    ''' </summary>
    Public CPRaceMode As CDecoder_Base.RaceModeType = CDecoder_Base.RaceModeType.Endurance
    Public CPRaceTime As Integer = 5
    Public CPRaceType As RaceType = RaceType.LapAndTime
    Public CPStartType As StartType = StartType.Stagger
    Public CPHeatMaxSize As Integer = 10
    Public CPHeatCount As Integer = 1
    Public CPGridOrder As GridOrder = GridOrder.Untouched
    Public CPPointNumber As Integer = 0
    Public QFRaceMode As CDecoder_Base.RaceModeType = CDecoder_Base.RaceModeType.Endurance
    Public QFRaceTime As Integer = 5
    Public QFRaceType As RaceType = RaceType.LapAndTime
    Public QFStartType As StartType = StartType.Stagger
    Public QFHeatMaxSize As Integer = 10
    Public QFHeatCount As Integer = 1
    Public QFGridOrder As GridOrder = GridOrder.Untouched
    Public QFPointNumber As Integer = 0
    Public FinalRaceMode As CDecoder_Base.RaceModeType = CDecoder_Base.RaceModeType.Endurance
    Public FinalRaceTime As Integer = 5
    Public FinalRaceType As RaceType = RaceType.LapAndTime
    ''' <summary>
    ''' Final alone carries A variants of race time and heat max size alongside the plain ones.
    ''' </summary>
    Public FinalRaceTimeA As Integer = 5
    Public FinalStartType As StartType = StartType.Flag
    Public FinalHeatMaxSizeA As Integer = 10
    Public FinalHeatMaxSize As Integer = 10
    Public FinalHeatCount As Integer = 1
    Public FinalGridOrder As GridOrder = GridOrder.LapAndTime
    Public FinalPointNumber As Integer = 0
    Public Sub Write()
        FormMain.mDecoder.mDB_PassData.InsertClass(Me)

    End Sub
    Public Sub Update()
        FormMain.mDecoder.mDB_PassData.UpdateClass(Me)

    End Sub
    Public Sub Delete()
        FormMain.mDecoder.mDB_PassData.DeleteClass(EventId, ID)

    End Sub
End Class
''' <summary>
''' One entry of a driver in an event's class; Order 999, Heat "Heat 99" and CarNo 99 remain
''' whenever a stage value was never set or is null in the row.
''' </summary>
Public Class CRaceDriver
    Public ID As Integer = 0
    Public EventID As Integer = 0
    Public ClassID As Integer = 0
    Public TpNo As String = "0000000"
    Public DriverName As String = "Driver Name"
    Public DriverSub As String = "Driver Sub"
    Public DriverTeam As String = "Team Name"
    Public Hidden As Boolean = False
    Public CPOrder As Integer = 999
    Public CPHeat As String = "Heat 99"
    Public CPCarNo As Integer = 99
    Public QFOrder As Integer = 999
    Public QFHeat As String = "Heat 99"
    Public QFCarNo As Integer = 99
    Public FinalOrder As Integer = 999
    Public FinalHeat As String = "Heat 99"
    Public FinalCarNo As Integer = 99
    ''' <summary>
    ''' Fields change only when exactly one row comes back; for zero or several rows the object
    ''' keeps its prior values, ID included.
    ''' </summary>
    Public Sub Load(pID As Integer)
        Dim vRead As DataTable = FormMain.mDecoder.mDB_UI_ReadOnly.SelectEntryById(pID)
        If vRead.Rows.Count = 1 Then
            With vRead.Rows(0)
                Me.ID = pID
                Me.EventID = CInt(.Item("event_id"))
                Me.ClassID = CInt(.Item("class_id"))
                Me.TpNo = .Item("tp_no").ToString
                Me.DriverName = .Item("driver_name").ToString
                Me.DriverSub = .Item("driver_memo").ToString
                Me.DriverTeam = .Item("driver_team").ToString
                ' Order and car number columns may be null and are read only when present, while
                ' text columns go through ToString, which yields an empty string for DBNull.
                If Not IsDBNull(.Item("cp_order")) Then Me.CPOrder = CInt(.Item("cp_order"))
                Me.CPHeat = .Item("cp_heat").ToString
                If Not IsDBNull(.Item("cp_car_no")) Then Me.CPCarNo = CInt(.Item("cp_car_no"))
                If Not IsDBNull(.Item("qf_order")) Then Me.QFOrder = CInt(.Item("qf_order"))
                Me.QFHeat = .Item("qf_heat").ToString
                If Not IsDBNull(.Item("qf_car_no")) Then Me.QFCarNo = CInt(.Item("qf_car_no"))
                If Not IsDBNull(.Item("final_order")) Then Me.FinalOrder = CInt(.Item("final_order"))
                Me.FinalHeat = .Item("final_heat").ToString
                If Not IsDBNull(.Item("final_car_no")) Then Me.FinalCarNo = CInt(.Item("final_car_no"))
            End With
        End If
        vRead.Dispose()

    End Sub
    Public Sub Write()
        ' The key returned by the insert replaces ID, so a later Update or Delete on this object
        ' targets the new row.
        ID = FormMain.mDecoder.mDB_PassData.InsertEntry(Me.EventID, Me.ClassID, Me.TpNo, Me.DriverName, Me.DriverSub, Me.DriverTeam, Me.CPOrder, Me.CPHeat, Me.CPCarNo,
                                                              Me.QFOrder, Me.QFHeat, Me.QFCarNo, Me.FinalOrder, Me.FinalHeat, Me.FinalCarNo)

    End Sub
    ''' <summary>
    ''' True when no entry with the same EventID, ClassID and TpNo exists, so all three must be set
    ''' before calling.
    ''' </summary>
    Function ChkTpNumUnused() As Boolean
        Dim vRead As DataTable = FormMain.mDecoder.mDB_UI_ReadOnly.SelectEntry(Me.EventID, Me.ClassID, Me.TpNo)
        Dim vRet = False
        If vRead.Rows.Count = 0 Then
            vRet = True
        End If
        Return vRet

    End Function
    Public Sub Update()
        FormMain.mDecoder.mDB_PassData.UpdateEntry(Me)

    End Sub
    Public Sub Delete()
        FormMain.mDecoder.mDB_PassData.DeleteEntry(Me.ID)

    End Sub
    Public Sub DriverListImport(pEventId As Integer, pClassID As Integer, pFileName As String)
        ' An empty file name returns before anything is deleted; any other name clears the class's
        ' entries before the file is even opened.
        If pFileName = "" Then Exit Sub
        FormMain.mDecoder.mDB_PassData.DeleteEntriesByClass(pEventId, pClassID)

        Using vFp As New _
            Microsoft.VisualBasic.FileIO.TextFieldParser(
            pFileName, System.Text.Encoding.GetEncoding("UTF-8"))
            Try
                vFp.TextFieldType = FileIO.FieldType.Delimited
                vFp.SetDelimiters(vbTab)
                ' Me serves as a reusable buffer: every row overwrites its fields and inserts, so
                ' afterwards it holds the last row and ID is the last inserted key, while stage
                ' order, heat and car fields keep whatever Me had.
                Me.EventID = pEventId
                Me.ClassID = pClassID
                While Not vFp.EndOfData
                    Dim values As String() = vFp.ReadFields()
                    Try
                        ' Columns are transponder number, name, optional sub name converted to
                        ' katakana, and optional team; rows with fewer than two fields are skipped
                        ' and extra columns ignored.
                        If values.Length >= 2 Then
                            Me.TpNo = values(0)
                            Me.DriverName = NameStrFormtting(values(1))
                            ' Cleared per row so a short row cannot inherit the previous row's sub
                            ' name or team.
                            Me.DriverSub = ""
                            Me.DriverTeam = ""
                            If values.Length >= 3 Then Me.DriverSub = StrConv(NameStrFormtting(values(2)), VbStrConv.Katakana)
                            If values.Length >= 4 Then Me.DriverTeam = NameStrFormtting(values(3))
                            Me.Write()
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Continue While
                    End Try
                End While

            Catch ex As Exception
                FormMain.mDecoder.PostExceptionLog("CEvent.ImportDriver", ex.Message)
                MsgBox(ex.Message)

            End Try
        End Using

    End Sub
    Private Function NameStrFormtting(pNameStr As String) As String
        Return abc123ToHankaku(StrConv(pNameStr.Replace(ChrW(&H3000), " "), VbStrConv.Wide))

    End Function
    Public Shared Function abc123ToHankaku(ByVal s As String) As String
        'Shared関数 Regex.Replaceで、正規表現で指定した文字を
        '置換する

        'マッチ・置換する文字（ [ ] の中に書く文字がマッチ）
        Dim re1 As New System.Text.RegularExpressions.Regex(
            "[０-９Ａ-Ｚａ-ｚ！／．：，－’　［］]+")
        ' The regex matches runs of full-width digits, Latin letters, ideographic spaces and a few
        ' punctuation marks, and each run is replaced through myReplacer.
        Return re1.Replace(s, New System.Text.RegularExpressions.MatchEvaluator(AddressOf myReplacer))

    End Function
    ''' <summary>
    ''' Each matched run is narrowed as one string.
    ''' </summary>
    Public Shared Function myReplacer(ByVal m As System.Text.RegularExpressions.Match) As String

        'マッチした文字列を半角に変換
        Return StrConv(m.Value, VbStrConv.Narrow)

    End Function
    ''' <summary>
    ''' Each result row becomes a new CRaceDriver carrying only the four text fields and Hidden,
    ''' with every other field at its default; no rows gives an empty list, not Nothing.
    ''' </summary>
    Function Sugest(pTpNo As String, pDriverName As String, pDriverSub As String, pDriverTeam As String, Optional pHideDeleted As Boolean = True) As List(Of CRaceDriver)
        Dim vList As New List(Of CRaceDriver)
        Dim vTable As DataTable = FormMain.mDecoder.mDB_UI_ReadOnly.SuggestDrivers(pTpNo, pDriverName, pDriverSub, pDriverTeam, pHideDeleted)
        If vTable.Rows.Count > 0 Then
            For i As Integer = 0 To vTable.Rows.Count - 1
                With vTable.Rows(i)
                    Dim vDriver As New CRaceDriver
                    vDriver.TpNo = .Item("tp_no").ToString
                    vDriver.DriverName = .Item("driver_name").ToString
                    vDriver.DriverSub = .Item("driver_memo").ToString
                    vDriver.DriverTeam = .Item("driver_team").ToString
                    ' Hidden is true only when the column equals 1.
                    vDriver.Hidden = CInt(.Item("hidden")) = 1
                    vList.Add(vDriver)
                End With
            Next
        End If
        Return vList

    End Function
    ''' <summary>
    ''' The hide record is keyed by the four text fields, and the flag changes only after the
    ''' database call returns.
    ''' </summary>
    Public Sub HideSuggestCandidate()
        FormMain.mDecoder.mDB_PassData.InsertSuggestHide(Me.TpNo, Me.DriverName, Me.DriverSub, Me.DriverTeam)
        Me.Hidden = True

    End Sub
    Public Sub RestoreSuggestCandidate()
        FormMain.mDecoder.mDB_PassData.DeleteSuggestHide(Me.TpNo, Me.DriverName, Me.DriverSub, Me.DriverTeam)
        Me.Hidden = False

    End Sub
End Class
''' <summary>
''' Basic identity of an event: its key, name and first date.
''' </summary>
Public Class EventInfoBasic
    Public EventID As Integer
    Public EventName As String
    Public EventFirstDate As Date
End Class
''' <summary>
''' One cell of a run sequence, naming a class heat and its Col and Row position, both 0 until set.
''' </summary>
Public Class CRunSeqItem
    Public ClassID As Integer
    Public HeatName As String
    Public ClassName As String = ""
    Public Col As Integer = 0
    Public Row As Integer = 0
End Class
''' <summary>
''' Identifies one race by event, class, round code and number, and heat, with class, round and heat
''' names carried alongside.
''' </summary>
Public Class CRaceIdentify
    Public EventID As Integer
    Public ClassID As Integer
    Public ClassName As String
    Public RoundCD As CDecoder_Base.RoundCdType
    Public RoundNum As Integer

    Public RoundName As String
    Public HeatName As String
End Class
