' Builds and maintains an editable race-day timetable for one event: an ordered list of heat rows
' and free rows whose start and end minutes are derived from their durations. Generate fills the
' rows from the event's round counts and run sequences. Load and Save move the rows and the
' interchange gap through the database, and the edit methods reorder, copy or insert rows. Recalc
' must run after any change to derive StartMin, EndMin and DayStart, and the text outputs call it
' first. Each save also stores a fingerprint of the round and heat counts, so a later load can be
' compared with the current event.
Imports System.Text

Public Class CSchedule
  ''' <summary>
  ''' Row-type codes stored in CScheduleRow.RowType and in the database. Heat rows are followed by
  ''' the interchange gap; free rows are not.
  ''' </summary>
  Public Const RowTypeHeat As Integer = 0
  Public Const RowTypeFree As Integer = 1

  Public Rows As New List(Of CScheduleRow)
  ''' <summary>
  ''' Minutes added after each heat row before the next row starts. Load resets it to 3 when the
  ''' event has no settings row.
  ''' </summary>
  Public InterchangeMin As Integer = 3
  ''' <summary>
  ''' Fingerprint written by the last Save or read by Load; empty when nothing has been saved.
  ''' </summary>
  Public SavedFingerprint As String = ""

  Private ReadOnly _event As CEvent

  Public Sub New(pEvent As CEvent)
    _event = pEvent
  End Sub

  ''' <summary>
  ''' Rebuilds every row: all CP rounds, then all QF rounds, then all Final rounds, with each round
  ''' repeating the event's run sequence for its round type. Only the first row gets a fixed start
  ''' of 9:00, and every later time follows from durations through Recalc. pLapModeMin is the
  ''' duration given to lap-mode heats.
  ''' </summary>
  Public Sub Generate(Optional pLapModeMin As Integer = 10)
    Rows.Clear()
    For roundCount = 1 To _event.CPRaceCount Step 1
      AddRoundRows(CDecoder_Base.RoundCdType.rcCP, roundCount, "CP " & roundCount.ToString, pLapModeMin)
    Next
    For roundCount = 1 To _event.QFRaceCount Step 1
      AddRoundRows(CDecoder_Base.RoundCdType.rcQF, roundCount, "QF " & roundCount.ToString, pLapModeMin)
    Next
    For roundCount = 1 To _event.FinalRaceCount Step 1
      AddRoundRows(CDecoder_Base.RoundCdType.rcFinal, roundCount, "Final " & roundCount.ToString, pLapModeMin)
    Next
    If Rows.Count > 0 Then
      Rows(0).StartTimeStr = "9:00"
    End If
    Recalc()
  End Sub

  Private Sub AddRoundRows(pRoundCd As CDecoder_Base.RoundCdType, pRoundNum As Integer,
                           pRoundName As String, pLapModeMin As Integer)
    ' One row per run-sequence entry; each numbered round of this type gets the same list.
    Dim runSeq = _event.GetRunSequence(pRoundCd)
    For Each item In runSeq
      Dim row As New CScheduleRow
      row.RowType = RowTypeHeat
      row.RoundCd = pRoundCd
      row.RoundNum = pRoundNum
      row.ClassID = item.ClassID
      row.HeatName = item.HeatName
      ' The parts are joined by two spaces. SimpleLines splits on that separator to find the round
      ' name, so a class or heat name containing two spaces changes how rows are grouped.
      row.DispName = pRoundName & "  " & item.ClassName & "  " & item.HeatName
      row.DurationMin = HeatDurationMin(pRoundCd, item.ClassID, item.HeatName, pLapModeMin)
      Rows.Add(row)
    Next
  End Sub

  ''' <summary>
  ''' Finds the heat's class in the event's class list and takes that round type's race time, or
  ''' pLapModeMin when the round runs in lap mode. Finals use FinalRaceTimeA only for the heat named
  ''' exactly "Main A". A class id missing from the list falls back to pLapModeMin.
  ''' </summary>
  Private Function HeatDurationMin(pRoundCd As CDecoder_Base.RoundCdType, pClassId As Integer,
                                   pHeatName As String, pLapModeMin As Integer) As Integer
    For Each rc In _event.ClassList
      If rc.ID <> pClassId Then Continue For
      Select Case pRoundCd
        Case CDecoder_Base.RoundCdType.rcCP
          If rc.CPRaceMode = CDecoder_Base.RaceModeType.LAP Then Return pLapModeMin
          Return rc.CPRaceTime
        Case CDecoder_Base.RoundCdType.rcQF
          If rc.QFRaceMode = CDecoder_Base.RaceModeType.LAP Then Return pLapModeMin
          Return rc.QFRaceTime
        Case CDecoder_Base.RoundCdType.rcFinal
          If rc.FinalRaceMode = CDecoder_Base.RaceModeType.LAP Then Return pLapModeMin
          If pHeatName = "Main A" Then
            Return rc.FinalRaceTimeA
          Else
            Return rc.FinalRaceTime
          End If
      End Select
    Next

    Return pLapModeMin
  End Function
  ''' <summary>
  ''' Parses "H:MM" into minutes since midnight, e.g. "9:05" gives 545. Any other shape, a negative
  ''' hour, or minutes above 59 returns -1. Hours are not capped, so "25:00" gives 1500.
  ''' </summary>
  Public Shared Function ParseTimeMin(pTimeStr As String) As Integer
    Dim parts = pTimeStr.Trim.Split(":"c)
    If parts.Length <> 2 Then Return -1
    Dim h As Integer
    Dim m As Integer
    If Integer.TryParse(parts(0), h) = False Then Return -1
    If Integer.TryParse(parts(1), m) = False Then Return -1
    If h < 0 OrElse m < 0 OrElse m > 59 Then Return -1
    Return h * 60 + m
  End Function

  Public Shared Function FormatTimeMin(pMin As Integer) As String
    ' Inverse of ParseTimeMin: 545 gives "9:05" and 1500 gives "25:00". The integer division and
    ' Mod produce this form only for non-negative values.
    Return (pMin \ 60).ToString & ":" & (pMin Mod 60).ToString("00")
  End Function

  ''' <summary>
  ''' Moves the row one place up; index 0 or an out-of-range index does nothing. Times stay stale
  ''' until Recalc runs.
  ''' </summary>
  Public Sub MoveUp(pIndex As Integer)
    If pIndex <= 0 OrElse pIndex >= Rows.Count Then Return
    Dim row = Rows(pIndex)
    Rows.RemoveAt(pIndex)
    Rows.Insert(pIndex - 1, row)
  End Sub

  Public Sub MoveDown(pIndex As Integer)
    If pIndex < 0 OrElse pIndex >= Rows.Count - 1 Then Return
    Dim row = Rows(pIndex)
    Rows.RemoveAt(pIndex)
    Rows.Insert(pIndex + 1, row)
  End Sub

  ''' <summary>
  ''' Inserts a copy directly below the source. StartTimeStr is not copied, so the copy never has a
  ''' fixed start and its times follow from the row before it.
  ''' </summary>
  Public Sub Duplicate(pIndex As Integer)
    If pIndex < 0 OrElse pIndex >= Rows.Count Then Return
    Dim source = Rows(pIndex)
    Dim row As New CScheduleRow
    row.RowType = source.RowType
    row.RoundCd = source.RoundCd
    row.RoundNum = source.RoundNum
    row.ClassID = source.ClassID
    row.HeatName = source.HeatName
    row.DispName = source.DispName
    row.DurationMin = source.DurationMin
    Rows.Insert(pIndex + 1, row)
  End Sub

  ''' <summary>
  ''' Inserts a free row below pIndex, or at the end when pIndex is out of range, e.g. -1. RoundCd
  ''' -1 marks it as belonging to no round.
  ''' </summary>
  Public Sub InsertFree(pIndex As Integer, pName As String, pDurationMin As Integer)
    Dim row As New CScheduleRow
    row.RowType = RowTypeFree
    row.RoundCd = -1
    row.DispName = pName
    row.DurationMin = pDurationMin
    If pIndex < 0 OrElse pIndex >= Rows.Count Then
      Rows.Add(row)
    Else
      Rows.Insert(pIndex + 1, row)
    End If
  End Sub

  ''' <summary>
  ''' Reads the interchange gap and fingerprint, then replaces Rows with the event's stored rows in
  ''' stored order and recalculates. Returns False when no rows are stored, leaving Rows empty.
  ''' </summary>
  Public Function Load() As Boolean
    Dim conf = FormMain.mDecoder.mDB_UI_ReadOnly.SelectScheduleConf(_event.EventID)
    If conf.Rows.Count > 0 Then
      InterchangeMin = CInt(conf.Rows(0)("interchange_min"))
      SavedFingerprint = conf.Rows(0)("event_fingerprint").ToString
    Else
      InterchangeMin = 3
      SavedFingerprint = ""
    End If
    conf.Dispose()
    Rows.Clear()
    Dim data = FormMain.mDecoder.mDB_UI_ReadOnly.SelectSchedule(_event.EventID)
    For recCount = 0 To data.Rows.Count - 1 Step 1
      Dim row As New CScheduleRow
      row.RowType = CInt(data.Rows(recCount)("row_type"))
      row.RoundCd = CInt(data.Rows(recCount)("round_cd"))
      row.RoundNum = CInt(data.Rows(recCount)("round_num"))
      row.ClassID = CInt(data.Rows(recCount)("class_id"))
      row.HeatName = data.Rows(recCount)("heat").ToString
      row.DispName = data.Rows(recCount)("disp_name").ToString
      row.DurationMin = CInt(data.Rows(recCount)("duration_min"))
      row.StartTimeStr = data.Rows(recCount)("start_time").ToString
      Rows.Add(row)
    Next
    data.Dispose()
    Recalc()
    Return Rows.Count > 0
  End Function
  ''' <summary>
  ''' Writes the rows as parallel column lists, one entry per row in order, replacing what is stored
  ''' for the event. Derived minutes and DayStart are not saved, because Recalc rebuilds them. The
  ''' interchange gap and the current fingerprint are stored afterwards.
  ''' </summary>
  Public Sub Save()
    Dim rowTypeArr As New List(Of Integer)
    Dim roundCdArr As New List(Of Integer)
    Dim roundNumArr As New List(Of Integer)
    Dim classIdArr As New List(Of Integer)
    Dim heatArr As New List(Of String)
    Dim dispArr As New List(Of String)
    Dim durationArr As New List(Of Integer)
    Dim startTimeArr As New List(Of String)
    For Each row In Rows
      rowTypeArr.Add(row.RowType)
      roundCdArr.Add(row.RoundCd)
      roundNumArr.Add(row.RoundNum)
      classIdArr.Add(row.ClassID)
      heatArr.Add(row.HeatName)
      dispArr.Add(row.DispName)
      durationArr.Add(row.DurationMin)
      startTimeArr.Add(row.StartTimeStr)
    Next
    FormMain.mDecoder.mDB_PassData.ReplaceSchedule(_event.EventID,
                                                   rowTypeArr, roundCdArr, roundNumArr, classIdArr,
                                                   heatArr, dispArr, durationArr, startTimeArr)
    SavedFingerprint = EventFingerprint()
    FormMain.mDecoder.mDB_PassData.UpsertScheduleConf(_event.EventID, InterchangeMin, SavedFingerprint)
  End Sub
  ''' <summary>
  ''' Encodes the round counts and each class's heat counts, e.g. "cp=2,qf=1,final=1;5:3/2/1" for a
  ''' single class with id 5. Comparing the result with SavedFingerprint shows whether the event's
  ''' structure changed since the last save.
  ''' </summary>
  Public Function EventFingerprint() As String
    Dim stb As New StringBuilder
    stb.Append("cp=").Append(_event.CPRaceCount)
    stb.Append(",qf=").Append(_event.QFRaceCount)
    stb.Append(",final=").Append(_event.FinalRaceCount)
    For Each rc In _event.ClassList
      stb.Append(";").Append(rc.ID).Append(":")
      stb.Append(rc.CPHeatCount).Append("/").Append(rc.QFHeatCount).Append("/").Append(rc.FinalHeatCount)
    Next
    Return stb.ToString
  End Function

  ''' <summary>
  ''' Splits the rows into days at each DayStart row and returns one text per day: a title line,
  ''' then one line per row with start, end and name separated by tabs. The title gains " Day n"
  ''' only when there is more than one day.
  ''' </summary>
  Public Function TimeKeeperTexts() As List(Of String)
    Recalc()
    Dim days As New List(Of List(Of CScheduleRow))
    Dim cur As New List(Of CScheduleRow)
    For Each row In Rows
      If row.DayStart AndAlso cur.Count > 0 Then
        days.Add(cur)
        cur = New List(Of CScheduleRow)
      End If
      cur.Add(row)
    Next
    If cur.Count > 0 Then
      days.Add(cur)
    End If
    Dim result As New List(Of String)
    For dayCount = 0 To days.Count - 1 Step 1
      Dim stb As New StringBuilder
      Dim dayStr As String = _event.EventName
      If days.Count > 1 Then
        dayStr &= " Day " & (dayCount + 1).ToString
      End If
      stb.Append(dayStr).Append(vbCrLf)
      For Each row In days(dayCount)
        stb.Append(FormatTimeMin(row.StartMin)).Append(vbTab)
        stb.Append(FormatTimeMin(row.EndMin)).Append(vbTab)
        stb.Append(row.DispName).Append(vbCrLf)
      Next
      result.Add(stb.ToString)
    Next
    Return result
  End Function
  ''' <summary>
  ''' Walks the rows in order, carrying a running start minute. A row with a valid StartTimeStr
  ''' resets that clock, and if its time is earlier than the previous row's end, the row opens a new
  ''' day. Example with InterchangeMin 3: a 10-minute heat fixed at 9:00 ends at 9:10, and the next
  ''' heat starts at 9:13. A later row fixed at 9:00 after a row ending at 17:00 starts a new day.
  ''' </summary>
  Public Sub Recalc()
    Dim startMin As Integer = 0
    Dim prevEndMin As Integer = 0
    Dim isFirst As Boolean = True
    For Each row In Rows
      row.DayStart = False
      If row.StartTimeStr <> "" Then
        Dim st = ParseTimeMin(row.StartTimeStr)
        ' An unparsable start time is ignored, and the row keeps the running time.
        If st >= 0 Then
          If Not isFirst AndAlso st < prevEndMin Then
            row.DayStart = True
          End If
          startMin = st
        End If
      End If
      row.StartMin = startMin
      row.EndMin = startMin + row.DurationMin
      prevEndMin = row.EndMin

      If row.RowType = RowTypeHeat Then
        startMin = row.EndMin + InterchangeMin
      Else
        startMin = row.EndMin
      End If
      isFirst = False
    Next
  End Sub

  ''' <summary>
  ''' 速報スケジュール簡易版。Final以外のヒート行は同じラウンド名が
  ''' 続く間を1行にまとめ、「開始時刻 - 名称」形式にする。
  ''' </summary>
  Public Function SimpleLines() As List(Of String)
    Recalc()
    Dim result As New List(Of String)
    Dim lastRound As String = ""
    For Each row In Rows
      ' A new day is marked by one empty line and resets the grouping, so the first round of that
      ' day always prints.
      If row.DayStart AndAlso result.Count > 0 Then
        result.Add("")
        lastRound = ""
      End If
      ' Splits the name built by AddRoundRows back into round, class and heat. Names without
      ' exactly two double-space separators are printed whole.
      Dim parts = row.DispName.Split(New String() {"  "}, StringSplitOptions.None)
      If row.RowType = RowTypeHeat AndAlso parts.Length = 3 AndAlso row.RoundCd <> CDecoder_Base.RoundCdType.rcFinal Then
        ' Consecutive heats of one round print only the first heat's start time.
        If parts(0) <> lastRound Then
          result.Add(FormatTimeMin(row.StartMin) & " - " & parts(0))
          lastRound = parts(0)
        End If
      Else
        result.Add(FormatTimeMin(row.StartMin) & " - " & row.DispName)
        lastRound = ""
      End If
    Next
    Return result
  End Function
End Class

''' <summary>
''' One timetable line. The fields above StartMin are stored. StartMin, EndMin and DayStart are
''' derived by CSchedule.Recalc and stay stale after edits until it runs.
''' </summary>
Public Class CScheduleRow
  ''' <summary>
  ''' Named values matching the integer codes held in RowType.
  ''' </summary>
  Public Enum CRowType As Integer
    WORK = CSchedule.RowTypeHeat
    FREE = CSchedule.RowTypeFree
  End Enum
  Public RowType As Integer
  Public RoundCd As Integer
  Public RoundNum As Integer
  Public ClassID As Integer
  Public HeatName As String = ""
  Public DispName As String = ""
  Public DurationMin As Integer

  ''' <summary>
  ''' Empty means the start follows from the previous row; a valid "H:MM" fixes the start.
  ''' </summary>
  Public StartTimeStr As String = ""

  Public StartMin As Integer
  Public EndMin As Integer
  Public DayStart As Boolean
End Class
