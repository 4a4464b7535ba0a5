''' <summary>
''' Build the live-publish payload from the local database and upload it to the server.
''' </summary>
Public Class CLivePublish

    ''' <summary>
    ''' The event that supplies every payload's rows and settings. Publish, SetPublish, PublishHeat
    ''' and PublishClass each return True without writing or sending anything when its EventID is 0.
    ''' </summary>
    Private ReadOnly _event As CEvent
    ''' <summary>
    ''' RegisterCircuit sets this on its first call, before it runs its checks. A blank track name
    ''' or an unregistered license on that first call is therefore never retried by this instance.
    ''' </summary>
    Private _circuitRegistered As Boolean = False

    Public Sub New(ByVal pEvent As CEvent)
        _event = pEvent
    End Sub

    ''' <summary>Local folder that mirrors the server directory.</summary>
    Public Function EventDir() As String
        ' The local mirror sits next to the running assembly, under csv plus the event ID padded
        ' to four digits. EventID 12 gives the folder csv\0012. This method only builds the path;
        ' the Write methods create the folder.
        Return System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\csv\" & _event.EventID.ToString("0000")
    End Function

    ''' <summary>
    ''' Any round code other than CP or QF falls through to the Final name. The same pattern holds
    ''' for the other round switches in this class.
    ''' </summary>
    Public Shared Function HeatArrFileName(ByVal pRoundCd As CDecoder_Base.RoundCdType) As String
        Select Case pRoundCd
            Case CDecoder_Base.RoundCdType.rcCP
                Return "heatArr_CP.json"
            Case CDecoder_Base.RoundCdType.rcQF
                Return "heatArr_QF.json"
        End Select
        Return "heatArr_Final.json"
    End Function

    ''' <summary>
    ''' Inserted between quotes directly as roundName in the heatArr JSON.
    ''' </summary>
    Private Shared Function RoundDispName(ByVal pRoundCd As CDecoder_Base.RoundCdType) As String
        Select Case pRoundCd
            Case CDecoder_Base.RoundCdType.rcCP
                Return "Controle Practice"
            Case CDecoder_Base.RoundCdType.rcQF
                Return "Qualify"
        End Select
        Return "Final"
    End Function

    ''' <summary>
    ''' Prefix for round-specific column names in the entry and heat tables. QF gives "qf_heat" and
    ''' "qf_car_no"; a final round gives "final_car_no".
    ''' </summary>
    Private Shared Function ColPrefix(ByVal pRoundCd As CDecoder_Base.RoundCdType) As String
        Select Case pRoundCd
            Case CDecoder_Base.RoundCdType.rcCP
                Return "cp"
            Case CDecoder_Base.RoundCdType.rcQF
                Return "qf"
        End Select
        Return "final"
    End Function

    ''' <summary>Build the heatArr JSON document for the given round.</summary>
    Public Function BuildHeatArrJson(ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pPrintedBy As String) As String
        ' The races are built first so they can be joined into the array with separators only
        ' between entries.
        Dim lRaces As List(Of String) = BuildHeatArrRaces(pRoundCd)

        Dim lSB As New Text.StringBuilder()
        lSB.Append("{" & vbCrLf)
        ' The event name goes through CJson.Serialize, which supplies its quotes. roundName and
        ' both footers are wrapped in literal quotes instead.
        lSB.Append("  ""eventName"": " & CJson.Serialize(_event.EventName) & "," & vbCrLf)
        lSB.Append("  ""roundName"": """ & RoundDispName(pRoundCd) & """," & vbCrLf)
        lSB.Append("  ""footer1"": ""Printed by " & pPrintedBy & """," & vbCrLf)
        ' The build time, using the default Date.ToString format of the current culture.
        lSB.Append("  ""footer2"": """ & Now.ToString & """," & vbCrLf)
        lSB.Append("  ""race"": [" & vbCrLf)
        ' Joining with a comma and newline leaves no trailing comma. The extra newline is added
        ' only when there are entries, so an empty round yields an empty race array.
        lSB.Append(String.Join("," & vbCrLf, lRaces.ToArray()))
        If lRaces.Count > 0 Then
            lSB.Append(vbCrLf)
        End If
        lSB.Append("  ]" & vbCrLf)
        lSB.Append("}" & vbCrLf)
        Return lSB.ToString()
    End Function

    ''' <summary>Build the race entries (heats) for the given round.</summary>
    Private Function BuildHeatArrRaces(ByVal pRoundCd As CDecoder_Base.RoundCdType) As List(Of String)
        Dim lRaces As New List(Of String)
        Dim lDrivers As New DataTable

        ' The Final round follows the event's run sequence, so races appear in running order and
        ' each sequence item carries its own class and heat. CP and QF instead walk every class
        ' and that class's heat names.
        If pRoundCd = CDecoder_Base.RoundCdType.rcFinal Then
            Dim lRunSeq As List(Of CRunSeqItem) = _event.GetRunSequence(CDecoder_Base.RoundCdType.rcFinal, False)
            For lIdx As Integer = 0 To lRunSeq.Count - 1
                ' The same lDrivers table is refilled for every heat, and BuildRace reads it
                ' before the next fill.
                _event.FillEntriesByHeat(lDrivers, lRunSeq(lIdx).ClassID, pRoundCd, lRunSeq(lIdx).HeatName)
                If lDrivers.Rows.Count = 0 Then Continue For
                ' raceNumber is the count of races already added plus one, so skipped heats leave
                ' no gaps. If heats 1 and 3 have drivers and heat 2 has none, the race numbers are
                ' 1 and 2.
                lRaces.Add(BuildRace(lRaces.Count + 1, lRunSeq(lIdx).ClassName, lRunSeq(lIdx).HeatName, pRoundCd, lDrivers))
            Next
        Else
            Dim lHeats As New DataTable
            Dim lClasses As DataTable = _event.GetClassesTable()
            ' Column holding each heat name for this round, such as "cp_heat" or "qf_heat".
            Dim lRunCol As String = ColPrefix(pRoundCd) & "_heat"
            For lClsIdx As Integer = 0 To lClasses.Rows.Count - 1
                Dim lClass_id As Integer = lClasses.Rows(lClsIdx).Item("id")
                Dim lClass_name As String = lClasses.Rows(lClsIdx).Item("class_name").ToString
                ' lHeats is reused for every class, and each class's heat names are read from it
                ' right after the fill.
                _event.FillHeatNames(lHeats, lClass_id, pRoundCd, False)
                For lHeatIdx As Integer = 0 To lHeats.Rows.Count - 1
                    Dim lHeat_name As String = lHeats.Rows(lHeatIdx).Item(lRunCol).ToString
                    ' Heats named "Heat 99" are skipped on this CP/QF path only; the Final path
                    ' has no such check.
                    If lHeat_name = "Heat 99" Then Continue For
                    _event.FillEntriesByHeat(lDrivers, lClass_id, pRoundCd, lHeat_name)
                    If lDrivers.Rows.Count = 0 Then Continue For
                    lRaces.Add(BuildRace(lRaces.Count + 1, lClass_name, lHeat_name, pRoundCd, lDrivers))
                Next
            Next
        End If
        Return lRaces
    End Function

    Private Function BuildRace(ByVal pRaceNumber As Integer, ByVal pClassName As String, ByVal pHeatName As String, ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pDrivers As DataTable) As String
        ' The car number column depends on the round, for example "qf_car_no".
        Dim lCarColumn As String = ColPrefix(pRoundCd) & "_car_no"
        Dim lDrivers As New List(Of String)
        For lIdx As Integer = 0 To pDrivers.Rows.Count - 1
            Dim lRow As DataRow = pDrivers.Rows(lIdx)
            ' The car number is emitted unquoted as a JSON number, while tp_no is emitted as a
            ' quoted string id. Name and team go through CJson.Serialize.
            lDrivers.Add("        { ""carNumber"": " & lRow(lCarColumn).ToString & ",""name"": " & CJson.Serialize(lRow("driver_name").ToString) & ",""team"": " & CJson.Serialize(lRow("driver_team").ToString) & ",""id"": """ & lRow("tp_no").ToString & """ }")
        Next
        Dim lSB As New Text.StringBuilder()
        lSB.Append("    {" & vbCrLf)
        lSB.Append("      ""raceNumber"": " & pRaceNumber.ToString & "," & vbCrLf)
        lSB.Append("      ""className"": " & CJson.Serialize(pClassName) & "," & vbCrLf)
        lSB.Append("      ""heatName"": """ & pHeatName & """," & vbCrLf)
        lSB.Append("      ""drivers"": [" & vbCrLf)
        ' BuildHeatArrRaces skips empty driver tables, so on that path this array always has at
        ' least one driver.
        lSB.Append(String.Join("," & vbCrLf, lDrivers.ToArray()) & vbCrLf)
        lSB.Append("      ]" & vbCrLf)
        lSB.Append("    }")
        Return lSB.ToString()
    End Function

    ''' <summary>Build eventInfo.txt.</summary>
    Public Function BuildEventInfo() As String
        ' Tab-separated text. A header line, then the event name, then one line of first-date
        ' year, month and day followed by EventDates, with no trailing newline.
        Dim text As String = "#Event Info File" & vbTab & "v1" & vbCrLf
        text &= _event.EventName & vbCrLf
        text &= _event.Firstdate.ToString("yyyy") & vbTab & _event.Firstdate.ToString("MM") & vbTab & _event.Firstdate.ToString("dd") & vbTab & _event.EventDates.ToString()
        Return text
    End Function

    ''' <summary>Build classInfo.txt.</summary>
    Public Function BuildClassInfo() As String
        ' Header, then one line per class in ClassList order: the class name, a tab and its ID.
        Dim text As String = "#Class Info File" & vbTab & "v" & vbCrLf
        For lIdx As Integer = 0 To _event.ClassList.Count - 1
            text &= _event.ClassList(lIdx).ClassName & vbTab & _event.ClassList(lIdx).ID.ToString() & vbCrLf
        Next
        Return text
    End Function

    ''' <summary>Write heatArr_X.json for the given round under the local event folder.</summary>
    Public Sub WriteHeatArr(ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pPrintedBy As String)
        Dim lEventDir As String = EventDir()
        ' CreateDirectory does nothing when the folder already exists, so the write below always
        ' has a target.
        System.IO.Directory.CreateDirectory(lEventDir)
        ' Overwrites any earlier file (append is False) and adds a final newline after the JSON.
        My.Computer.FileSystem.WriteAllText(lEventDir & "\" & HeatArrFileName(pRoundCd), BuildHeatArrJson(pRoundCd, pPrintedBy) & vbCrLf, False)
    End Sub

    ''' <summary>
    ''' Content of publish.txt.
    ''' Nothing when the event never set LivePublish (no file is created).
    ''' </summary>
    Public Function BuildPublishFlag() As String
        ' Only the values 0 and 1 map to a flag. Any other LivePublish value returns Nothing, and
        ' then publish.txt is neither written nor listed for sending.
        Select Case _event.LivePublish
            Case 0
                Return "0"
            Case 1
                Return "1"
        End Select
        Return Nothing
    End Function

    ''' <summary>Write eventInfo.txt / classInfo.txt / publish.txt (heatArr_X.json is handled separately).</summary>
    Public Sub WriteEventFiles()
        Dim lEventDir As String = EventDir()
        System.IO.Directory.CreateDirectory(lEventDir)
        ' eventInfo.txt and classInfo.txt are rewritten every time, whatever the publish flag.
        My.Computer.FileSystem.WriteAllText(lEventDir & "\eventInfo.txt", BuildEventInfo(), False)
        My.Computer.FileSystem.WriteAllText(lEventDir & "\classInfo.txt", BuildClassInfo(), False)
        Dim lFlag As String = BuildPublishFlag()
        ' With no flag, an existing publish.txt is left in place, not deleted.
        If lFlag IsNot Nothing Then
            ' Written as ASCII, with no trailing newline.
            My.Computer.FileSystem.WriteAllText(lEventDir & "\publish.txt", lFlag, False, System.Text.Encoding.ASCII)
        End If
    End Sub

    ''' <summary>The local event files (the event files + heatArr for the given rounds) to upload.</summary>
    Public Function FilesToSend(ByVal pRoundCds As IEnumerable(Of CDecoder_Base.RoundCdType)) As List(Of String)
        Dim lFiles As New List(Of String)
        ' The three event-level files are listed only when a publish flag exists, matching when
        ' WriteEventFiles produces publish.txt.
        If BuildPublishFlag() IsNot Nothing Then
            lFiles.Add("publish.txt")
            lFiles.Add("eventInfo.txt")
            lFiles.Add("classInfo.txt")
        End If
        For Each lRoundCd As CDecoder_Base.RoundCdType In pRoundCds
            ' Publish passes RoundsToSend's result, which is already filtered, so this check
            ' repeats that filter for direct callers.
            If RoundEnabled(lRoundCd) Then
                lFiles.Add(HeatArrFileName(lRoundCd))
            End If
        Next
        Return lFiles
    End Function

    ''' <summary>Is this round conducted? (the event's race count for the round.)</summary>
    Public Function RoundEnabled(ByVal pRoundCd As CDecoder_Base.RoundCdType) As Boolean
        ' Enabled means the event's race count for that round is above zero; an unknown round code
        ' uses FinalRaceCount.
        Select Case pRoundCd
            Case CDecoder_Base.RoundCdType.rcCP
                Return (_event.CPRaceCount > 0)
            Case CDecoder_Base.RoundCdType.rcQF
                Return (_event.QFRaceCount > 0)
        End Select
        Return (_event.FinalRaceCount > 0)
    End Function

    ''' <summary>Conducted rounds that have at least one heat to drive (only these are sent, others are cleared from the server).</summary>
    Public Function RoundsToSend(ByVal pRoundCds As IEnumerable(Of CDecoder_Base.RoundCdType)) As List(Of CDecoder_Base.RoundCdType)
        Dim lRounds As New List(Of CDecoder_Base.RoundCdType)
        For Each lRoundCd As CDecoder_Base.RoundCdType In pRoundCds
            ' AndAlso keeps disabled rounds from querying the database. An enabled round runs the
            ' full BuildHeatArrRaces here, and WriteHeatArr runs the same queries again when it
            ' builds the file.
            If RoundEnabled(lRoundCd) AndAlso BuildHeatArrRaces(lRoundCd).Count > 0 Then
                lRounds.Add(lRoundCd)
            End If
        Next
        Return lRounds
    End Function

    ''' <summary>Bulk-update the given rounds.</summary>
    ''' <returns>False when any upload failed; local files are kept for the next retry.</returns>
    Public Function Publish(ByVal pRoundCds As IEnumerable(Of CDecoder_Base.RoundCdType), ByVal pPrintedBy As String) As Boolean
        ' With no event ID there is nothing to publish, and the caller sees success.
        If _event.EventID = 0 Then Return True

        ' update the local mirror (always, even offline)
        WriteEventFiles()
        Dim lToDelete As New List(Of String)
        ' Computed once, before the loop, so each round's heats are evaluated a single time for
        ' the send/clear decision.
        Dim lRoundsToSend As List(Of CDecoder_Base.RoundCdType) = RoundsToSend(pRoundCds)
        ' Loops over the requested rounds, not the send list, so requested rounds that were
        ' dropped get cleaned up below.
        For Each lRoundCd As CDecoder_Base.RoundCdType In pRoundCds
            If lRoundsToSend.Contains(lRoundCd) Then
                WriteHeatArr(lRoundCd, pPrintedBy)
            Else
                ' not conducted (or no heats) -> drop the local copy and clear the server
                Dim lFile As String = EventDir() & "\" & HeatArrFileName(lRoundCd)
                ' The local heatArr is removed when present, so SendAll cannot re-upload a stale
                ' round later.
                If IO.File.Exists(lFile) Then IO.File.Delete(lFile)
                ' Queued for server deletion even when no local copy existed, because the server
                ' may still hold one from an earlier publish.
                lToDelete.Add(HeatArrFileName(lRoundCd))
            End If
        Next

        ' Offline counts as success. The local mirror is already up to date, and SendAll re-sends
        ' the whole folder.
        If Not CNetwork.IsInternetConnected() Then Return True

        ' Class code "0" marks the event-level folder on the server. The send list holds only
        ' rounds written above, plus the event files when a flag exists.
        Dim lOK As Boolean = SendFiles(EventDir(), "0", FilesToSend(lRoundsToSend))
        ' Deletions run even after a failed send, and either failure makes the result False.
        If Not DeleteServerFiles("0", lToDelete) Then lOK = False

        Return lOK
    End Function

    ''' <summary>Switch live-publish on/off. Turning it on re-sends everything; turning it off sends only publish.txt.</summary>
    ''' <returns>False when any upload failed.</returns>
    Public Function SetPublish(ByVal pValue As Integer, ByVal pPrintedBy As String) As Boolean
        If _event.EventID = 0 Then Return True

        ' The new value is stored first, so BuildPublishFlag inside WriteEventFiles writes the
        ' updated publish.txt.
        _event.SetLivePublish(pValue)
        WriteEventFiles()

        If Not CNetwork.IsInternetConnected() Then Return True

        If pValue = 1 Then
            ' Switching on re-sends the whole local mirror, including the class folders.
            Return SendAll()
        Else
            ' Switching off uploads only publish.txt and leaves the other server files in place.
            Return SendFiles(EventDir(), "0", New List(Of String)({"publish.txt"}))
        End If
    End Function

    ''' <summary>Re-send every file in the local event folder (publish switched on / resume).</summary>
    Public Function SendAll() As Boolean
        Dim lRootDir As String = EventDir()
        ' With no local folder, nothing has been published yet, and success is returned.
        If Not IO.Directory.Exists(lRootDir) Then Return True

        Dim lOK As Boolean = True

        Dim lRootFiles As New List(Of String)
        ' Files directly in the event folder are sent with class code "0".
        For Each lFile As String In IO.Directory.GetFiles(lRootDir)
            lRootFiles.Add(IO.Path.GetFileName(lFile))
        Next
        If Not SendFiles(lRootDir, "0", lRootFiles) Then lOK = False

        ' Each subfolder is taken as one class, and its folder name becomes the class code, which
        ' matches the class ID naming used by ClassDir. Only one level of subfolders is scanned.
        For Each lClsDir As String In IO.Directory.GetDirectories(lRootDir)
            Dim lClassCd As String = IO.Path.GetFileName(lClsDir)
            Dim lFiles As New List(Of String)
            For Each lFile As String In IO.Directory.GetFiles(lClsDir)
                lFiles.Add(IO.Path.GetFileName(lFile))
            Next
            ' A failed folder does not stop the rest; it only turns the result to False.
            If Not SendFiles(lClsDir, lClassCd, lFiles) Then lOK = False
        Next

        Return lOK
    End Function

    Private Function SendFiles(ByVal pDir As String, ByVal pClassCd As String, ByVal pFiles As List(Of String)) As Boolean
        ' The event ID is padded to four digits, as in EventDir.
        Dim lEventID As String = _event.EventID.ToString("0000")

        Dim lLive As New CLiveRace()
        ' Each SendFiles call creates its own CLiveRace and session ID, but RegisterCircuit acts
        ' only on this instance's first call.
        Dim lSID As String = lLive.GetSID()
        RegisterCircuit(lLive, lSID)

        Dim lOK As Boolean = True
        For Each lFile As String In pFiles
            Dim lData As String = ""
            ' A file that cannot be read counts as a failure but does not stop the remaining
            ' uploads.
            If lLive.GetCsvFileToStr(pDir & "\" & lFile, lData) Then
                If Not lLive.SendResult(lSID, lEventID, pClassCd, lFile, lData) Then lOK = False
            Else
                lOK = False
            End If
        Next
        Return lOK
    End Function

    ' Tell the server which circuit this result belongs to (once per instance).
    Private Sub RegisterCircuit(ByVal pLive As CLiveRace, ByVal pSid As String)
        If _circuitRegistered Then Exit Sub

        ' Marked done before the checks, so a skipped registration is not attempted again by this
        ' instance.
        _circuitRegistered = True

        ' The configured track name is reported only while a registered license is valid.
        Dim lCircuitName As String = CircuitNameToSend(My.Settings.trackName)
        ' A blank or missing configured track name means nothing is registered.
        If lCircuitName Is Nothing Then Exit Sub

        ' The license is read from FormMain.mLicense at call time and compared against today's
        ' date.
        If Not LicenseRegistered(FormMain.mLicense.LicensePlan, FormMain.mLicense.ExpireDate, Today) Then Exit Sub

        pLive.RegisterCircuit(pSid, lCircuitName)
    End Sub

    ' A license counts as registered while it has a plan and its ExpireDate (yyyyMMdd)
    ' is not before today.
    Public Shared Function LicenseRegistered(ByVal pLicensePlan As String, ByVal pExpireDate As String, ByVal pToday As Date) As Boolean
        ' An empty or missing plan is never registered, whatever the expiry.
        If String.IsNullOrEmpty(pLicensePlan) Then Return False

        Dim lExpire As Date
        ' The date must match yyyyMMdd exactly. A value with separators, extra characters or an
        ' impossible day fails parsing and returns False.
        If Not Date.TryParseExact(pExpireDate, "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, lExpire) Then Return False

        ' Only the date parts are compared, so a license that expires today still counts as
        ' registered.
        Return lExpire.Date >= pToday.Date
    End Function

    ' The circuit name to report: the configured track name, or Nothing when it is
    ' blank and there is nothing to report.
    Public Shared Function CircuitNameToSend(ByVal pTrackName As String) As String
        ' A Nothing track name gives Nothing, which means no registration.
        If pTrackName Is Nothing Then Return Nothing

        ' Surrounding whitespace is dropped, so "  Track A " is reported as "Track A" and a name
        ' of only spaces gives Nothing.
        Dim lName As String = pTrackName.Trim()
        If lName.Length = 0 Then Return Nothing

        Return lName
    End Function

    Private Function DeleteServerFiles(ByVal pClassCd As String, ByVal pFiles As List(Of String)) As Boolean
        ' An empty list returns True before any CLiveRace or session is created.
        If pFiles.Count = 0 Then Return True

        Dim lEventID As String = _event.EventID.ToString("0000")

        ' Deletions get their own session, and no circuit registration happens here.
        Dim lLive As New CLiveRace()
        Dim lSID As String = lLive.GetSID()
        Dim lOK As Boolean = True
        For Each lFile As String In pFiles
            If Not lLive.DeleteResultFile(lSID, lEventID, pClassCd, lFile) Then lOK = False
        Next
        Return lOK
    End Function

    ''' <summary>Local folder of a class.</summary>
    Public Function ClassDir(ByVal pClassId As Integer) As String
        ' The class folder is named by class ID under the event folder, so class 3 of event 12 is
        ' csv\0012\3.
        Return EventDir() & "\" & pClassId.ToString()
    End Function

    Private Function FindClass(ByVal pClassId As Integer) As CRaceClass
        ' List.Find returns Nothing when no class has this ID; callers check for that.
        Return _event.ClassList.Find(Function(s As CRaceClass) s.ID = pClassId)
    End Function

    ''' <summary>Race type of the class for the given round.</summary>
    Public Function RaceTypeOf(ByVal pClassId As Integer, ByVal pRoundCd As CDecoder_Base.RoundCdType) As CRaceClass.RaceType
        Dim lCls As CRaceClass = FindClass(pClassId)
        ' An unknown class falls back to BestLap.
        If lCls Is Nothing Then Return CRaceClass.RaceType.BestLap

        Select Case pRoundCd
            Case CDecoder_Base.RoundCdType.rcCP
                Return lCls.CPRaceType
            Case CDecoder_Base.RoundCdType.rcQF
                Return lCls.QFRaceType
        End Select
        Return lCls.FinalRaceType
    End Function

    ''' <summary>
    ''' Race types not listed give an empty raceType string in the result JSON.
    ''' </summary>
    Private Shared Function RaceTypeName(ByVal pRaceType As CRaceClass.RaceType) As String
        Select Case pRaceType
            Case CRaceClass.RaceType.BestLap
                Return "BestLap"
            Case CRaceClass.RaceType.CBest3Lap
                Return "CBest3Lap"
            Case CRaceClass.RaceType.GLap
                Return "GLap"
            Case CRaceClass.RaceType.LapAndTime
                Return "LapAndTime"
        End Select
        Return ""
    End Function

    ''' <summary>ex. "CP 1" / "QF 1" / "Final 1" (round names for the website).</summary>
    Public Shared Function RoundName(ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pRoundNum As Integer) As String
        ' The number is appended after a space, so rcQF with 2 gives "QF 2".
        Select Case pRoundCd
            Case CDecoder_Base.RoundCdType.rcCP
                Return "CP " & pRoundNum.ToString()
            Case CDecoder_Base.RoundCdType.rcQF
                Return "QF " & pRoundNum.ToString()
        End Select
        Return "Final " & pRoundNum.ToString()
    End Function

    ''' <summary>ex. "Final" / "QF" / "CP" (round name for the website, without number).</summary>
    Public Shared Function TotalRoundName(ByVal pRoundCd As CDecoder_Base.RoundCdType) As String
        Select Case pRoundCd
            Case CDecoder_Base.RoundCdType.rcCP
                Return "CP"
            Case CDecoder_Base.RoundCdType.rcQF
                Return "QF"
        End Select
        Return "Final"
    End Function

    Public Shared Function HeatCsvFileName(ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pRoundNum As Integer, ByVal pHeatName As String) As String
        ' Spaces are removed from both parts: rcQF, round 2, "Heat 1" gives "QF2_Heat1.csv".
        Return RoundName(pRoundCd, pRoundNum).Replace(" ", "") & "_" & pHeatName.Replace(" ", "") & ".csv"
    End Function

    Public Shared Function ResultFileName(ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pRoundNum As Integer) As String
        ' The space becomes an underscore: rcQF, round 2 gives "result_QF_2.json".
        Return "result_" & RoundName(pRoundCd, pRoundNum).Replace(" ", "_") & ".json"
    End Function

    Public Shared Function ResultTotalFileName(ByVal pRoundCd As CDecoder_Base.RoundCdType) As String
        ' rcCP gives "resultTotal_CP.json"; any non-CP, non-QF round gives
        ' "resultTotal_Final.json".
        Return "resultTotal_" & TotalRoundName(pRoundCd) & ".json"
    End Function

    ''' <summary>The QF point ranking file of point-qualify classes.</summary>
    Public Shared Function ResultTotalPointFileName() As String
        Return "resultTotalPoint_QF.json"
    End Function

    ''' <summary>Heat CSV (tab separated: drivers per column, laps per row).</summary>
    Public Function BuildHeatCsv(ByVal pClassId As Integer, ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pRoundNum As Integer, ByVal pHeatName As String) As String
        Dim lRaceType As CRaceClass.RaceType = RaceTypeOf(pClassId, pRoundCd)

        ' CMain.FillTimingBoardMain (timing-board view type): 0 BestLap / 1 CBest3Lap / 2 GLap / 3 LapAndTime / 4 Final
        Dim lViewType As Integer
        ' A final round always uses view 4, whatever the class's final race type.
        If pRoundCd = CDecoder_Base.RoundCdType.rcFinal Then
            lViewType = 4
        Else
            Select Case lRaceType
                Case CRaceClass.RaceType.BestLap
                    lViewType = 0
                Case CRaceClass.RaceType.CBest3Lap
                    lViewType = 1
                Case CRaceClass.RaceType.GLap
                    lViewType = 2
                ' LapAndTime, and any type not listed above, use view 3.
                Case Else
                    lViewType = 3
            End Select
        End If

        Dim lCond As New CRaceIdentify()
        lCond.EventID = _event.EventID
        lCond.ClassID = pClassId
        lCond.RoundCD = pRoundCd
        lCond.RoundNum = pRoundNum
        lCond.HeatName = pHeatName

        Dim lMain As New CMain
        Dim lData As New DataTable

        ' Fills one row per driver. The columns read below (Car#, Name, Team, Laps, Race Time,
        ' Best Lap, Cont3, G Lap, session_id) come from this table.
        lMain.FillTimingBoardMain(lData, lCond, 0, lViewType)

        ' Each header row has a label, then one tab-terminated cell per driver in lData order, so
        ' every row has the same column count.
        Dim text As String = "Run detail" & vbTab & "v1" & vbCrLf
        text &= "Car #" & vbTab
        For lRowIdx As Integer = 0 To lData.Rows.Count - 1
            text &= lData.Rows(lRowIdx).Item("Car#").ToString & vbTab
        Next
        text &= vbCrLf
        text &= "Name" & vbTab
        For lRowIdx As Integer = 0 To lData.Rows.Count - 1
            text &= lData.Rows(lRowIdx).Item("Name").ToString & vbTab
        Next
        text &= vbCrLf
        text &= "Team / Car Name" & vbTab
        For lRowIdx As Integer = 0 To lData.Rows.Count - 1
            text &= lData.Rows(lRowIdx).Item("Team").ToString & vbTab
        Next
        text &= vbCrLf
        text &= "Laps" & vbTab
        For lRowIdx As Integer = 0 To lData.Rows.Count - 1
            ' DBNull cells still emit a tab, so the driver columns stay aligned.
            If Not IsDBNull(lData.Rows(lRowIdx).Item("Laps")) Then
                text &= lData.Rows(lRowIdx).Item("Laps").ToString & vbTab
            Else
                text &= vbTab
            End If
        Next
        text &= vbCrLf
        text &= "Race Time" & vbTab
        For lRowIdx As Integer = 0 To lData.Rows.Count - 1
            If Not IsDBNull(lData.Rows(lRowIdx).Item("Race Time")) Then
                text &= lData.Rows(lRowIdx).Item("Race Time").ToString & vbTab
            Else
                text &= vbTab
            End If
        Next
        text &= vbCrLf
        ' The label and the value column follow the race type, including for Final. Types other
        ' than CBest3Lap and GLap fall under Best Lap.
        Select Case lRaceType
            Case CRaceClass.RaceType.CBest3Lap
                text &= "Cont3 Lap" & vbTab
            Case CRaceClass.RaceType.GLap
                text &= "G Lap" & vbTab
            Case Else
                text &= "Best Lap" & vbTab
        End Select
        For lRowIdx As Integer = 0 To lData.Rows.Count - 1
            Select Case lRaceType
                Case CRaceClass.RaceType.CBest3Lap
                    If Not IsDBNull(lData.Rows(lRowIdx).Item("Cont3")) Then
                        ' Lap values are formatted with three decimals.
                        text &= CDbl(lData.Rows(lRowIdx).Item("Cont3")).ToString("0.000") & vbTab
                    Else
                        text &= vbTab
                    End If
                Case CRaceClass.RaceType.GLap
                    If Not IsDBNull(lData.Rows(lRowIdx).Item("G Lap")) Then
                        text &= CDbl(lData.Rows(lRowIdx).Item("G Lap")).ToString("0.000") & vbTab
                    Else
                        text &= vbTab
                    End If
                Case Else
                    If Not IsDBNull(lData.Rows(lRowIdx).Item("Best Lap")) Then
                        text &= CDbl(lData.Rows(lRowIdx).Item("Best Lap")).ToString("0.000") & vbTab
                    Else
                        text &= vbTab
                    End If
            End Select
        Next
        text &= vbCrLf

        ' The maximum lap count of the heat fixes how many lap rows the CSV has.
        Dim lMaxLap As Integer = lMain.GetMaxLaps(_event.EventID, pClassId, pRoundCd, pRoundNum, pHeatName)
        ' The array has indexes 0 to lMaxLap. Index 0 is never printed, so lap n lives at index n.
        Dim lLapData(lMaxLap) As String
        Dim lLapTable As New DataTable
        For lRowIdx As Integer = 0 To lData.Rows.Count - 1
            Dim lSessionId As Integer = 0
            If Not IsDBNull(lData.Rows(lRowIdx).Item("session_id")) Then
                ' A driver with no session uses session ID 0 for the lap query.
                lSessionId = lData.Rows(lRowIdx).Item("session_id")
            End If
            lMain.FillSessionLaps(lLapTable, lSessionId)
            ' The lap table's row index is taken as the lap number, starting at 1, so row 0 of
            ' each session is not printed. Laps beyond lMaxLap are dropped.
            For lLapIdx As Integer = 1 To lLapTable.Rows.Count - 1
                If lLapIdx <= lMaxLap Then
                    ' lap_time is divided by 1000 and printed with three decimals, so 12345
                    ' becomes "12.345".
                    lLapData(lLapIdx) &= CDbl(lLapTable.Rows(lLapIdx).Item("lap_time") / 1000).ToString("0.000") & vbTab
                End If
            Next
            ' Pads the laps this driver lacks. With lMaxLap 5 and a 4-row lap table, laps 1 to 3
            ' get times and laps 4 and 5 get empty cells. When the table is longer, this loop runs
            ' zero times.
            For lLapIdx As Integer = lLapTable.Rows.Count To lLapData.Count - 1
                lLapData(lLapIdx) &= vbTab
            Next
        Next
        ' Each lap row is the lap number followed by that lap's cells, one per driver.
        For lLapIdx As Integer = 1 To lLapData.Count - 1
            text &= lLapIdx.ToString() & vbTab & lLapData(lLapIdx) & vbCrLf
        Next

        Return text
    End Function

    ''' <summary>result JSON (round result) for each raceType.</summary>
    Public Function BuildResultJson(ByVal pClassId As Integer, ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pRoundNum As Integer, ByVal pPrintedBy As String) As String
        Dim lRaceType As CRaceClass.RaceType = RaceTypeOf(pClassId, pRoundCd)
        Dim lClassName As String = ""
        Dim lCls As CRaceClass = FindClass(pClassId)
        If lCls IsNot Nothing Then lClassName = lCls.ClassName

        Dim lResult As New CResult
        ' SummaryResultByRound fills DataTableResult, which the loop below reads.
        lResult.SummaryResultByRound(_event.EventID, pClassId, pRoundCd, pRoundNum, lRaceType)
        Dim lData As DataTable = lResult.DataTableResult

        Dim lRows As New List(Of String)
        For lRowIdx As Integer = 0 To lData.Rows.Count - 1
            Dim text As String = "    {"
            ' position is emitted unquoted.
            text &= "  ""position"": " & lData.Rows(lRowIdx).Item("Pos").ToString & ","
            text &= " ""name"": " & CJson.Serialize(DriverName(lData.Rows(lRowIdx))) & ","
            text &= " ""team"": " & CJson.Serialize(lData.Rows(lRowIdx).Item("Team").ToString) & ","
            Select Case lRaceType
                Case CRaceClass.RaceType.BestLap
                    ' The ToString = "" test treats both DBNull and empty values as missing.
                    If Not lData.Rows(lRowIdx).Item("Best Lap").ToString = "" Then
                        ' When the value is missing, the bestLap key is left out of the row
                        ' entirely, while diff becomes null.
                        text &= " ""bestLap"": """ & CDbl(lData.Rows(lRowIdx).Item("Best Lap")).ToString("0.000") & ""","
                    End If
                    If Not lData.Rows(lRowIdx).Item("DiffB").ToString = "" Then
                        text &= " ""diff"": """ & CDbl(lData.Rows(lRowIdx).Item("DiffB")).ToString("0.000") & """ "
                    Else
                        text &= " ""diff"": null"
                    End If
                Case CRaceClass.RaceType.CBest3Lap
                    If Not lData.Rows(lRowIdx).Item("Cont3").ToString = "" Then
                        text &= " ""bestLap"": """ & CDbl(lData.Rows(lRowIdx).Item("Cont3")).ToString("0.000") & ""","
                    End If
                    If Not lData.Rows(lRowIdx).Item("DiffC").ToString = "" Then
                        text &= " ""diff"": """ & CDbl(lData.Rows(lRowIdx).Item("DiffC")).ToString("0.000") & """"
                    Else
                        text &= " ""diff"": null"
                    End If
                Case CRaceClass.RaceType.GLap
                    If Not lData.Rows(lRowIdx).Item("GLap").ToString = "" Then
                        text &= " ""bestLap"": """ & CDbl(lData.Rows(lRowIdx).Item("GLap")).ToString("0.000") & ""","
                    End If
                    If Not lData.Rows(lRowIdx).Item("DiffG").ToString = "" Then
                        text &= " ""diff"": """ & CDbl(lData.Rows(lRowIdx).Item("DiffG")).ToString("0.000") & """"
                    Else
                        text &= " ""diff"": null "
                    End If
                ' LapAndTime always emits laps, raceTime and bestLap, with null for missing
                ' values; laps is unquoted and raceTime is copied as text.
                Case CRaceClass.RaceType.LapAndTime
                    If Not lData.Rows(lRowIdx).Item("Laps").ToString = "" Then
                        text &= " ""laps"": " & lData.Rows(lRowIdx).Item("Laps").ToString & ","
                    Else
                        text &= " ""laps"": null, "
                    End If
                    If Not lData.Rows(lRowIdx).Item("Race Time").ToString = "" Then
                        text &= " ""raceTime"": """ & lData.Rows(lRowIdx).Item("Race Time").ToString & ""","
                    Else
                        text &= " ""raceTime"": null, "
                    End If
                    If Not lData.Rows(lRowIdx).Item("Best Lap").ToString = "" Then
                        text &= " ""bestLap"": """ & CDbl(lData.Rows(lRowIdx).Item("Best Lap")).ToString("0.000") & """"
                    Else
                        text &= " ""bestLap"": null"
                    End If
            End Select
            text &= "}"
            lRows.Add(text)
        Next

        Dim lSB As New Text.StringBuilder()
        lSB.Append("{" & vbCrLf)
        lSB.Append("  ""eventName"": " & CJson.Serialize(_event.EventName) & "," & vbCrLf)
        ' The class name, then " - ", then RoundName, such as an ending of " - QF 2". A missing
        ' class leaves the name part empty.
        lSB.Append("  ""roundName"": " & CJson.Serialize(lClassName & " - " & RoundName(pRoundCd, pRoundNum)) & "," & vbCrLf)
        ' raceType comes from RaceTypeName, so an unlisted type gives "".
        lSB.Append("  ""raceType"": """ & RaceTypeName(lRaceType) & """," & vbCrLf)
        lSB.Append("  ""footer1"": ""Printed by " & pPrintedBy & """," & vbCrLf)
        lSB.Append("  ""footer2"": """ & Now.ToString & """," & vbCrLf)
        lSB.Append("  ""results"": [" & vbCrLf)
        lSB.Append(String.Join("," & vbCrLf, lRows.ToArray()))
        If lRows.Count > 0 Then
            lSB.Append(vbCrLf)
        End If
        lSB.Append("  ]" & vbCrLf)
        lSB.Append("}" & vbCrLf)
        Return lSB.ToString()
    End Function

    ''' <summary>resultTotal JSON (the best-time total ranking of the round).</summary>
    Public Function BuildResultTotalJson(ByVal pClassId As Integer, ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pPrintedBy As String) As String
        Dim lRaceType As CRaceClass.RaceType = RaceTypeOf(pClassId, pRoundCd)
        Dim lClassName As String = ""
        Dim lCls As CRaceClass = FindClass(pClassId)
        If lCls IsNot Nothing Then lClassName = lCls.ClassName

        Dim lResult As New CResult
        ' SummaryResultByRoundTotal fills DataTableResultTotal, the ranking across every round
        ' number of this round.
        lResult.SummaryResultByRoundTotal(_event.EventID, pClassId, pRoundCd, lRaceType)
        Dim lData As DataTable = lResult.DataTableResultTotal

        Dim lRows As New List(Of String)
        For lRowIdx As Integer = 0 To lData.Rows.Count - 1
            Dim text As String = "    {"
            text &= "  ""position"": " & lData.Rows(lRowIdx).Item("Pos").ToString & ","
            text &= " ""name"": " & CJson.Serialize(DriverName(lData.Rows(lRowIdx))) & ","
            text &= " ""team"": " & CJson.Serialize(lData.Rows(lRowIdx).Item("Team").ToString) & ","
            Select Case lRaceType
                Case CRaceClass.RaceType.BestLap
                    If Not lData.Rows(lRowIdx).Item("Best Lap").ToString = "" Then
                        text &= " ""bestLap"": """ & CDbl(lData.Rows(lRowIdx).Item("Best Lap")).ToString("0.000") & ""","
                    End If
                    If Not lData.Rows(lRowIdx).Item("DiffB").ToString = "" Then
                        text &= " ""diff"": """ & CDbl(lData.Rows(lRowIdx).Item("DiffB")).ToString("0.000") & """, "
                    Else
                        text &= " ""diff"": null,"
                    End If
                    If Not lData.Rows(lRowIdx).Item("RB").ToString = "" Then
                        ' bestRound is printed as an unquoted whole number, so 2.0 becomes 2. The
                        ' source column is RB, RC, RG or RT by race type.
                        text &= " ""bestRound"": " & CDbl(lData.Rows(lRowIdx).Item("RB")).ToString("0") & " "
                    Else
                        text &= " ""bestRound"": null"
                    End If
                Case CRaceClass.RaceType.CBest3Lap
                    If Not lData.Rows(lRowIdx).Item("Cont3").ToString = "" Then
                        text &= " ""bestLap"": """ & CDbl(lData.Rows(lRowIdx).Item("Cont3")).ToString("0.000") & ""","
                    End If
                    If Not lData.Rows(lRowIdx).Item("DiffC").ToString = "" Then
                        text &= " ""diff"": """ & CDbl(lData.Rows(lRowIdx).Item("DiffC")).ToString("0.000") & """, "
                    Else
                        text &= " ""diff"": null,"
                    End If
                    If Not lData.Rows(lRowIdx).Item("RC").ToString = "" Then
                        text &= " ""bestRound"": " & CDbl(lData.Rows(lRowIdx).Item("RC")).ToString("0") & " "
                    Else
                        text &= " ""bestRound"": null"
                    End If
                Case CRaceClass.RaceType.GLap
                    If Not lData.Rows(lRowIdx).Item("GLap").ToString = "" Then
                        text &= " ""bestLap"": """ & CDbl(lData.Rows(lRowIdx).Item("GLap")).ToString("0.000") & ""","
                    End If
                    If Not lData.Rows(lRowIdx).Item("DiffG").ToString = "" Then
                        text &= " ""diff"": """ & CDbl(lData.Rows(lRowIdx).Item("DiffG")).ToString("0.000") & """, "
                    Else
                        text &= " ""diff"": null,"
                    End If
                    If Not lData.Rows(lRowIdx).Item("RG").ToString = "" Then
                        text &= " ""bestRound"": " & CDbl(lData.Rows(lRowIdx).Item("RG")).ToString("0") & " "
                    Else
                        text &= " ""bestRound"": null"
                    End If
                Case CRaceClass.RaceType.LapAndTime
                    If Not lData.Rows(lRowIdx).Item("Laps").ToString = "" Then
                        text &= " ""laps"": " & lData.Rows(lRowIdx).Item("Laps").ToString & ","
                    Else
                        text &= " ""laps"": null, "
                    End If
                    If Not lData.Rows(lRowIdx).Item("Race Time").ToString = "" Then
                        text &= " ""raceTime"": """ & lData.Rows(lRowIdx).Item("Race Time").ToString & ""","
                    Else
                        text &= " ""raceTime"": null, "
                    End If
                    If Not lData.Rows(lRowIdx).Item("Best Lap").ToString = "" Then
                        text &= " ""bestLap"": """ & CDbl(lData.Rows(lRowIdx).Item("Best Lap")).ToString("0.000") & ""","
                    Else
                        text &= " ""bestLap"": null,"
                    End If
                    ' For LapAndTime the best round comes from RT.
                    If Not lData.Rows(lRowIdx).Item("RT").ToString = "" Then
                        text &= " ""bestRound"": " & CDbl(lData.Rows(lRowIdx).Item("RT")).ToString("0") & " "
                    Else
                        text &= " ""bestRound"": null"
                    End If
            End Select
            text &= "}"
            lRows.Add(text)
        Next

        Dim lSB As New Text.StringBuilder()
        lSB.Append("{" & vbCrLf)
        lSB.Append("  ""eventName"": " & CJson.Serialize(_event.EventName) & "," & vbCrLf)
        ' The total is per class, so it carries className rather than a round name.
        lSB.Append("  ""className"": " & CJson.Serialize(lClassName) & "," & vbCrLf)
        lSB.Append("  ""raceType"": """ & RaceTypeName(lRaceType) & """," & vbCrLf)
        lSB.Append("  ""footer1"": ""Printed by " & pPrintedBy & """," & vbCrLf)
        lSB.Append("  ""footer2"": """ & Now.ToString & """," & vbCrLf)
        lSB.Append("  ""results"": [" & vbCrLf)
        lSB.Append(String.Join("," & vbCrLf, lRows.ToArray()))
        If lRows.Count > 0 Then
            lSB.Append(vbCrLf)
        End If
        lSB.Append("  ]" & vbCrLf)
        lSB.Append("}" & vbCrLf)
        Return lSB.ToString()
    End Function

    Private Shared Function DriverName(ByVal pRow As DataRow) As String
        ' When Name is empty, the row's TpNo is shown instead.
        If Not pRow.Item("Name").ToString = "" Then
            Return pRow.Item("Name").ToString
        End If
        Return pRow.Item("TpNo").ToString
    End Function

    ''' <summary>resultTotalPoint JSON (the point ranking of point-qualify classes).</summary>
    Public Function BuildResultTotalPointJson(ByVal pClassId As Integer, ByVal pPrintedBy As String) As String
        Dim lCls As CRaceClass = FindClass(pClassId)
        Dim lClassName As String = ""
        ' Defaults for an unknown class: the LapAndTime point ranking over one round, with one
        ' valid round.
        Dim lGridOrder As CRaceClass.GridOrder = CRaceClass.GridOrder.PointLapAndTime
        Dim lRoundCount As Integer = 1
        Dim lRoundValid As Integer = 1
        If lCls IsNot Nothing Then
            lClassName = lCls.ClassName
            lGridOrder = lCls.FinalGridOrder
            ' Sets lRoundCount and lRoundValid from the class settings and the event's QF race
            ' count.
            CResult.PointRoundCountsByClassSetting(lCls, _event.QFRaceCount, lRoundCount, lRoundValid)
        End If

        Dim lResult As New CResult
        Dim lRaceType As String
        ' The final grid order picks both the point query and the raceType label; PointLapAndTime
        ' and any other order use the LapAndTime query.
        Select Case lGridOrder
            Case CRaceClass.GridOrder.PointGLap
                lResult.SelectResultPointGCup(_event.EventID, pClassId, CDecoder_Base.RoundCdType.rcQF, lRoundValid)
                lRaceType = "GLap"
            Case CRaceClass.GridOrder.PointBestLap
                lResult.SelectResultPointBL(_event.EventID, pClassId, CDecoder_Base.RoundCdType.rcQF, lRoundValid)
                lRaceType = "BestLap"
            Case Else
                lResult.SelectResultPointLapAndTime(_event.EventID, pClassId, CDecoder_Base.RoundCdType.rcQF, lRoundValid)
                lRaceType = "LapAndTime"
        End Select
        Dim lData As DataTable = lResult.DataTableResultTotalPoint

        Dim lRows As New List(Of String)
        For lRowIdx As Integer = 0 To lData.Rows.Count - 1
            Dim text As String = "    {"
            text &= " ""position"": " & lData.Rows(lRowIdx).Item("Pos").ToString & ","
            text &= " ""name"": " & CJson.Serialize(DriverName(lData.Rows(lRowIdx))) & ","
            text &= " ""team"": " & CJson.Serialize(lData.Rows(lRowIdx).Item("Team").ToString) & ","
            ' The total column is named after the valid round count, so with lRoundValid 2 it
            ' reads "Total2".
            If Not lData.Rows(lRowIdx).Item("Total" & lRoundValid.ToString()).ToString = "" Then
                text &= " ""totalPoint"":  " & lData.Rows(lRowIdx).Item("Total" & lRoundValid.ToString()).ToString & ","
            Else
                text &= " ""totalPoint"": null, "
            End If
            Dim lPoints As New List(Of String)
            Dim lValids As New List(Of String)
            ' One point and one valid flag for each of the lRoundCount rounds, from columns
            ' Point1, valid_point1 and onward.
            For lPointIdx As Integer = 1 To lRoundCount
                lPoints.Add(lData.Rows(lRowIdx).Item("Point" & lPointIdx.ToString()).ToString)
                Dim lValidPoint As Integer = lData.Rows(lRowIdx).Item("valid_point" & lPointIdx.ToString())
                ' A flag is 1 only when valid_point is between 1 and lRoundValid. With lRoundValid
                ' 2, the values 1, 3 and 0 give flags 1, 0 and 0.
                If lValidPoint > lRoundValid OrElse lValidPoint = 0 Then
                    lValids.Add("0")
                Else
                    lValids.Add("1")
                End If
            Next
            text &= " ""point"": [" & String.Join(", ", lPoints.ToArray()) & "], "
            text &= " ""valid"": [" & String.Join(", ", lValids.ToArray()) & "], "
            Dim lBest As String = lData.Rows(lRowIdx).Item("BestTime").ToString
            ' A leading "00:" is removed, so "00:12.345" becomes "12.345".
            If lBest.StartsWith("00:") Then
                lBest = lBest.Substring(3)
            End If
            If lGridOrder = CRaceClass.GridOrder.PointLapAndTime Then
                ' For lap-and-time points the lap count is prefixed: 15 laps gives "15L 12.345".
                lBest = lData.Rows(lRowIdx).Item("Laps").ToString & "L " & lBest
            End If
            text &= " ""best"": """ & lBest & ""","
            ' Rnd is emitted unquoted as bestRound.
            text &= " ""bestRound"": " & lData.Rows(lRowIdx).Item("Rnd").ToString
            text &= "}"
            lRows.Add(text)
        Next

        Dim lSB As New Text.StringBuilder()
        lSB.Append("{" & vbCrLf)
        lSB.Append("  ""eventName"": " & CJson.Serialize(_event.EventName) & "," & vbCrLf)
        lSB.Append("  ""className"": " & CJson.Serialize(lClassName) & "," & vbCrLf)
        lSB.Append("  ""raceType"": """ & lRaceType & """," & vbCrLf)
        ' roundCount and roundValid tell the reader how long the point and valid arrays are and
        ' how many rounds count.
        lSB.Append("  ""roundCount"":" & lRoundCount.ToString() & "," & vbCrLf)
        lSB.Append("  ""roundValid"":" & lRoundValid.ToString() & "," & vbCrLf)
        lSB.Append("  ""footer1"": ""Printed by " & pPrintedBy & """," & vbCrLf)
        lSB.Append("  ""footer2"": """ & Now.ToString & """," & vbCrLf)
        lSB.Append("  ""results"": [" & vbCrLf)
        lSB.Append(String.Join("," & vbCrLf, lRows.ToArray()))
        If lRows.Count > 0 Then
            lSB.Append(vbCrLf)
        End If
        lSB.Append("  ]" & vbCrLf)
        lSB.Append("}" & vbCrLf)
        Return lSB.ToString()
    End Function

    ''' <summary>Everything that can come from one heat (heat CSV, round result, round total).</summary>
    Public Function FilesForHeat(ByVal pClassId As Integer, ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pRoundNum As Integer, ByVal pHeatName As String) As List(Of String)
        Dim lFiles As New List(Of String)
        ' The order is fixed: heat CSV, round result, then the optional total. FilesForHeatByRun
        ' pairs these positions with its run, round-number and round existence flags.
        lFiles.Add(HeatCsvFileName(pRoundCd, pRoundNum, pHeatName))
        lFiles.Add(ResultFileName(pRoundCd, pRoundNum))
        ' At most one total is added. A final round has none, so only two files are returned.
        If HasBestTotal(pClassId, pRoundCd) Then
            lFiles.Add(ResultTotalFileName(pRoundCd))
        ElseIf HasPointTotal(pClassId, pRoundCd) Then
            lFiles.Add(ResultTotalPointFileName())
        End If
        Return lFiles
    End Function

    ''' <summary>Does the round total (resultTotal_X) exist? (CP, and QF of non-point-qualify classes)</summary>
    Public Function HasBestTotal(ByVal pClassId As Integer, ByVal pRoundCd As CDecoder_Base.RoundCdType) As Boolean
        ' CP always has a best total, QF only when the class is not point-qualify, and Final
        ' never.
        Select Case pRoundCd
            Case CDecoder_Base.RoundCdType.rcCP
                Return True
            Case CDecoder_Base.RoundCdType.rcQF
                Return Not HasPointTotal(pClassId, pRoundCd)
        End Select
        Return False
    End Function

    ''' <summary>Does the point qualify total (resultTotalPoint_QF) exist? (QF of point-qualify classes)</summary>
    Public Function HasPointTotal(ByVal pClassId As Integer, ByVal pRoundCd As CDecoder_Base.RoundCdType) As Boolean
        If pRoundCd <> CDecoder_Base.RoundCdType.rcQF Then Return False
        Dim lCls As CRaceClass = FindClass(pClassId)
        ' An unknown class is treated as not point-qualify.
        Return (lCls IsNot Nothing AndAlso CResult.IsPointQualify(lCls.FinalGridOrder))
    End Function

    ''' <summary>Only one of resultTotal_QF / resultTotalPoint_QF survives for a QF round; this returns the other one.</summary>
    Public Function CounterpartTotalFile(ByVal pClassId As Integer, ByVal pRoundCd As CDecoder_Base.RoundCdType) As String
        ' Only QF rounds have two possible totals; other rounds have no counterpart.
        If pRoundCd <> CDecoder_Base.RoundCdType.rcQF Then Return Nothing
        If HasPointTotal(pClassId, pRoundCd) Then
            Return ResultTotalFileName(pRoundCd)
        End If
        ' QF of a non-point class, or of an unknown class, drops the point file.
        Return ResultTotalPointFileName()
    End Function

    ''' <summary>Write the heat CSV.</summary>
    Public Sub WriteHeatCsv(ByVal pClassId As Integer, ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pRoundNum As Integer, ByVal pHeatName As String)
        ' Heat files go into the class folder, which is created when missing.
        Dim lDir As String = ClassDir(pClassId)
        System.IO.Directory.CreateDirectory(lDir)
        My.Computer.FileSystem.WriteAllText(lDir & "\" & HeatCsvFileName(pRoundCd, pRoundNum, pHeatName), BuildHeatCsv(pClassId, pRoundCd, pRoundNum, pHeatName) & vbCrLf, False)
    End Sub

    ''' <summary>Write result_XX.json for the round.</summary>
    Public Sub WriteResultJson(ByVal pClassId As Integer, ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pRoundNum As Integer, ByVal pPrintedBy As String)
        Dim lDir As String = ClassDir(pClassId)
        System.IO.Directory.CreateDirectory(lDir)
        My.Computer.FileSystem.WriteAllText(lDir & "\" & ResultFileName(pRoundCd, pRoundNum), BuildResultJson(pClassId, pRoundCd, pRoundNum, pPrintedBy) & vbCrLf, False)
    End Sub

    ''' <summary>Write resultTotal_XX.json for the class.</summary>
    Public Sub WriteResultTotalJson(ByVal pClassId As Integer, ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pPrintedBy As String)
        Dim lDir As String = ClassDir(pClassId)
        System.IO.Directory.CreateDirectory(lDir)
        My.Computer.FileSystem.WriteAllText(lDir & "\" & ResultTotalFileName(pRoundCd), BuildResultTotalJson(pClassId, pRoundCd, pPrintedBy) & vbCrLf, False)
    End Sub

    ''' <summary>Write resultTotalPoint_QF.json for the class.</summary>
    Public Sub WriteResultTotalPointJson(ByVal pClassId As Integer, ByVal pPrintedBy As String)
        Dim lDir As String = ClassDir(pClassId)
        System.IO.Directory.CreateDirectory(lDir)
        My.Computer.FileSystem.WriteAllText(lDir & "\" & ResultTotalPointFileName(), BuildResultTotalPointJson(pClassId, pPrintedBy) & vbCrLf, False)
    End Sub

    ''' <summary>Rebuild the round total (resultTotal_X when it has one, else resultTotalPoint_QF)
    ''' and drop the other file of a QF round.</summary>
    ''' <returns>The file to delete on the server when the total sits on the other side, else Nothing.</returns>
    Private Function WriteTotalAndDropCounterpart(ByVal pClassId As Integer, ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pPrintedBy As String) As String
        ' For a Final round neither branch applies and no total is written.
        If HasBestTotal(pClassId, pRoundCd) Then
            WriteResultTotalJson(pClassId, pRoundCd, pPrintedBy)
        ElseIf HasPointTotal(pClassId, pRoundCd) Then
            WriteResultTotalPointJson(pClassId, pPrintedBy)
        End If

        ' For non-QF rounds there is nothing to drop, and Nothing tells the caller there is no
        ' server deletion.
        Dim lCounterpart As String = CounterpartTotalFile(pClassId, pRoundCd)
        If lCounterpart Is Nothing Then Return Nothing

        Dim lFile As String = ClassDir(pClassId) & "\" & lCounterpart
        ' The counterpart is removed locally so SendAll cannot re-upload it.
        If IO.File.Exists(lFile) Then IO.File.Delete(lFile)
        Return lCounterpart
    End Function

    ''' <summary>
    ''' Of the result files of a heat run, which to publish and which to clean up.
    ''' The heat CSV is published when the heat's run exists on the local DB, the round result
    ''' when any run of that round number exists, the round total when any run of the round exists;
    ''' otherwise the file is removed (also from the server).
    ''' </summary>
    Public Sub FilesForHeatByRun(ByVal pClassId As Integer, ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pRoundNum As Integer, ByVal pHeatName As String, ByVal pSend As List(Of String), ByVal pDelete As List(Of String))
        Dim lRunExists As Boolean = False
        Dim lRoundNumExists As Boolean = False
        Dim lRoundExists As Boolean = False

        ' Every run heat of this class in the local database, read through the decoder's read-only
        ' connection.
        Dim lTable As DataTable = FormMain.mDecoder.mDB_UI_ReadOnly.SelectRunHeats(_event.EventID, pClassId)
        For Each lRow As DataRow In lTable.Rows
            ' The flags are nested. With runs only for QF round 1 Heat 1, a call for QF round 2
            ' Heat 1 sets only lRoundExists, so the CSV and round result are deleted and the total
            ' is sent.
            If CInt(lRow("round_cd")) = pRoundCd Then
                lRoundExists = True
                If CInt(lRow("round_num")) = pRoundNum Then
                    lRoundNumExists = True
                    If lRow("heat").ToString = pHeatName Then
                        lRunExists = True
                    End If
                End If
            End If
        Next

        Dim lFiles As List(Of String) = FilesForHeat(pClassId, pRoundCd, pRoundNum, pHeatName)
        ' Position i of this array decides file i from FilesForHeat, so the order of both lists
        ' must match.
        Dim lExists As Boolean() = {lRunExists, lRoundNumExists, lRoundExists}
        ' The loop is bounded by the file count, so a final round with two files uses only the
        ' first two flags.
        For lIdx As Integer = 0 To lFiles.Count - 1
            If lExists(lIdx) Then
                pSend.Add(lFiles(lIdx))
            Else
                pDelete.Add(lFiles(lIdx))
            End If
        Next

        ' the counterpart of the round total is stale -> delete
        Dim lTotal As String = CounterpartTotalFile(pClassId, pRoundCd)
        ' The counterpart is always deleted, even when the total itself is deleted too. The lists
        ' are appended to, never cleared, so callers pass fresh ones.
        If lTotal IsNot Nothing Then
            pDelete.Add(lTotal)
        End If
    End Sub

    Private Sub DeleteLocalFiles(ByVal pClassId As Integer, ByVal pFiles As List(Of String))
        For Each lFile As String In pFiles
            ' Each name is resolved inside the class folder, and missing files are skipped.
            Dim lFullPath As String = ClassDir(pClassId) & "\" & lFile
            If IO.File.Exists(lFullPath) Then IO.File.Delete(lFullPath)
        Next
    End Sub

    ''' <summary>
    ''' Update the result of one heat run.
    ''' Files whose runs exist on the local DB are rebuilt and published;
    ''' the others are dropped locally and on the server.
    ''' </summary>
    ''' <returns>False when any upload/delete failed; local files are kept for the next retry.</returns>
    Public Function PublishHeat(ByVal pClassId As Integer, ByVal pRoundCd As CDecoder_Base.RoundCdType, ByVal pRoundNum As Integer, ByVal pHeatName As String, ByVal pPrintedBy As String) As Boolean
        ' Class IDs of zero or below are not published, and the caller sees success.
        If _event.EventID = 0 OrElse pClassId <= 0 Then Return True

        Dim lFilesToSend As New List(Of String)
        Dim lFilesToDelete As New List(Of String)
        ' Decides the send and delete lists from the runs in the local database before anything is
        ' written.
        FilesForHeatByRun(pClassId, pRoundCd, pRoundNum, pHeatName, lFilesToSend, lFilesToDelete)

        ' refresh the local mirror of all files that can come from this heat (send-side and delete-side)
        If lFilesToSend.Contains(HeatCsvFileName(pRoundCd, pRoundNum, pHeatName)) Then WriteHeatCsv(pClassId, pRoundCd, pRoundNum, pHeatName)
        If lFilesToSend.Contains(ResultFileName(pRoundCd, pRoundNum)) Then WriteResultJson(pClassId, pRoundCd, pRoundNum, pPrintedBy)
        ' At most one total is rebuilt, since FilesForHeat adds only one of the two.
        If lFilesToSend.Contains(ResultTotalFileName(pRoundCd)) Then
            WriteResultTotalJson(pClassId, pRoundCd, pPrintedBy)
        ElseIf lFilesToSend.Contains(ResultTotalPointFileName()) Then
            WriteResultTotalPointJson(pClassId, pPrintedBy)
        End If
        ' Deleted locally before any network step, so the mirror is correct even offline.
        DeleteLocalFiles(pClassId, lFilesToDelete)

        ' Offline is reported as success, because the local mirror already reflects the database.
        If Not CNetwork.IsInternetConnected() Then Return True

        Dim lOK As Boolean = True
        ' An empty send list skips the upload. DeleteServerFiles still runs, and it returns True
        ' by itself when its list is empty.
        If lFilesToSend.Count > 0 Then
            lOK = SendFiles(ClassDir(pClassId), pClassId.ToString(), lFilesToSend)
        End If
        If Not DeleteServerFiles(pClassId.ToString(), lFilesToDelete) Then lOK = False

        Return lOK
    End Function

    ''' <summary>
    ''' Update all results of the class (re-sort result: full rebuild of every round).
    ''' </summary>
    Public Function PublishClass(ByVal pClassId As Integer, ByVal pPrintedBy As String) As Boolean
        If _event.EventID = 0 OrElse pClassId <= 0 Then Return True

        Dim lCls As CRaceClass = FindClass(pClassId)
        ' An unknown class, or a class with no run heats below, returns True with nothing written
        ' or deleted.
        If lCls Is Nothing Then Return True

        Dim lHeats As DataTable = FormMain.mDecoder.mDB_UI_ReadOnly.SelectRunHeats(_event.EventID, pClassId)
        If lHeats.Rows.Count = 0 Then Return True

        Dim lMain As New CMain
        Dim lResult As New CResult

        Dim lRoundList As New List(Of CDecoder_Base.RoundCdType)
        ' Collects each distinct round that has runs, in first-seen order.
        For Each lRow As DataRow In lHeats.Rows
            Dim lRound As CDecoder_Base.RoundCdType = lRow("round_cd")
            If Not lRoundList.Contains(lRound) Then lRoundList.Add(lRound)
        Next

        ' refresh the DB round totals (_Best / _Point) so that the total files are rebuilt fully
        For Each lRound As CDecoder_Base.RoundCdType In lRoundList
            ' Both the best and point summaries are refreshed before any total file is built, so
            ' the totals read current rows.
            lMain.SummarizeResultBest(_event.EventID, pClassId, lRound)
            lResult.SummarizePointByClassSetting(_event.EventID, lCls, lRound, _event.QFRaceCount)
        Next

        Dim lFilesToSend As New List(Of String)
        Dim lFilesToDelete As New List(Of String)

        For Each lRow As DataRow In lHeats.Rows
            Dim lRound As CDecoder_Base.RoundCdType = lRow("round_cd")
            Dim lNum As Integer = lRow("round_num")
            Dim lHeat As String = lRow("heat").ToString

            ' Every run heat gets a fresh CSV.
            WriteHeatCsv(pClassId, lRound, lNum, lHeat)
            lFilesToSend.Add(HeatCsvFileName(lRound, lNum, lHeat))

            Dim lResultFile As String = ResultFileName(lRound, lNum)
            ' The send list doubles as the set of round results already written, so each round
            ' number's result is built once.
            If Not lFilesToSend.Contains(lResultFile) Then
                WriteResultJson(pClassId, lRound, lNum, pPrintedBy)
                lFilesToSend.Add(lResultFile)
            End If
        Next

        For Each lRound As CDecoder_Base.RoundCdType In lRoundList
            ' Rewrites the round's total and removes its counterpart locally. A final round writes
            ' nothing and returns Nothing.
            Dim lCounterpart As String = WriteTotalAndDropCounterpart(pClassId, lRound, pPrintedBy)
            If HasBestTotal(pClassId, lRound) Then
                lFilesToSend.Add(ResultTotalFileName(lRound))
            ElseIf HasPointTotal(pClassId, lRound) Then
                lFilesToSend.Add(ResultTotalPointFileName())
            End If
            ' The dropped counterpart is also removed from the server.
            If lCounterpart IsNot Nothing Then lFilesToDelete.Add(lCounterpart)
        Next

        ' Offline is reported as success after the full local rebuild.
        If Not CNetwork.IsInternetConnected() Then Return True

        ' Everything is sent from the class folder, using the class ID as the class code.
        Dim lOK As Boolean = SendFiles(ClassDir(pClassId), pClassId.ToString(), lFilesToSend)
        If Not DeleteServerFiles(pClassId.ToString(), lFilesToDelete) Then lOK = False

        Return lOK
    End Function

End Class
