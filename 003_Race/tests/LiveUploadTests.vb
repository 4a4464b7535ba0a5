Imports System.IO

' Result upload, delete and entry upload through CLiveRace and CNetEntry against the stand-in
' server, started here on a free loopback port.
Public Class LiveUploadTests
    Implements IDisposable

    Private mServer As LiveEntryServer.LiveEntryServer
    ''' <summary>
    ''' Each test instance gets its own folder, so the server's files from one test do not reach
    ''' another. Dispose removes the folder.
    ''' </summary>
    Private mDataDir As String = Path.Combine(Path.GetTempPath(), "live-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Event files are inserted at the front and their folders appended, so Dispose deletes each
    ''' file before the folder holding it. Directory.Delete without recursion fails on a folder that
    ''' is not empty.
    ''' </summary>
    Private mMadePaths As New List(Of String)

    Public Sub New()
        Dim vPort As Integer = FreePort()
        mServer = New LiveEntryServer.LiveEntryServer(vPort, mDataDir)
        mServer.Start()
        ' Both clients read the server address from shared ServerName fields, so each test points
        ' them at its own server.
        Race.CLiveRace.ServerName = "http://127.0.0.1:" & vPort
        Race.CNetEntry.ServerName = "http://127.0.0.1:" & vPort
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mServer.Stop()
        ' The server's data folder is deleted with everything in it.
        If Directory.Exists(mDataDir) Then Directory.Delete(mDataDir, True)
        For Each vPath As String In mMadePaths
            If File.Exists(vPath) Then File.Delete(vPath) Else If Directory.Exists(vPath) Then Directory.Delete(vPath)
        Next
    End Sub

    Private Shared Function FreePort() As Integer
        ' Port 0 lets the system choose a free loopback port. The listener is stopped at once so
        ' the server can bind that port.
        Dim vProbe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        vProbe.Start()
        FreePort = CType(vProbe.LocalEndpoint, Net.IPEndPoint).Port
        vProbe.Stop()
    End Function

    ' The event folder and its files under the strings CLiveRace builds (csv\ beside Race.exe).
    Private Function WriteEventFiles(pEventCD As String, pFiles As Dictionary(Of String, String)) As String
        ' Event code "0901" gives the folder csv\0901 beside the assembly that holds CLiveRace.
        Dim vDir As String = Path.GetDirectoryName(GetType(Race.CLiveRace).Assembly.Location) & "\csv\" & pEventCD
        Directory.CreateDirectory(vDir)
        mMadePaths.Add(vDir)
        For Each vFile In pFiles
            File.WriteAllText(vDir & "\" & vFile.Key, vFile.Value)
            mMadePaths.Insert(0, vDir & "\" & vFile.Key)
        Next
        Return vDir
    End Function

    Private Function Kept(ParamArray pParts As String()) As String
        ' Kept files sit under mDataDir. The parts "live", event, "0" and file name follow the
        ' arguments given to SendResult.
        Dim vPath As String = Path.Combine(mDataDir, Path.Combine(pParts))
        ' A missing file gives Nothing, so an assertion against the expected text fails rather
        ' than throwing.
        Return If(File.Exists(vPath), File.ReadAllText(vPath), Nothing)
    End Function

    ' Runs pJob, answering each message box it shows (a MsgBox would block the test); returns the
    ' job's result and the messages in order.
    Private Shared Function WithMessages(pJob As Func(Of Boolean), ByRef pMessages As List(Of String)) As Boolean
        Dim vResult As Boolean
        ' Answering collects the message box texts while pJob runs, and the lambda stores the
        ' job's result in vResult.
        pMessages = Answering(Sub() vResult = pJob())
        Return vResult
    End Function

    <Fact>
    Public Sub SendRaceResultUploadsTheEventFilesUnderTheEventAndShowsUploadFinish()
        ' The contents include an ampersand, a plus sign, a percent sign, tabs, non-ASCII text and
        ' trailing blank lines, so an exact match shows nothing was changed on the way.
        Dim vFiles As New Dictionary(Of String, String) From {
            {"eventInfo.txt", "#Event Info File" & vbTab & "v1" & vbCrLf & "Spring & Summer Cup" & vbCrLf & "2024" & vbTab & "05" & vbTab & "03" & vbTab & "2"},
            {"classInfo.txt", "#Class Info File" & vbTab & "v" & vbCrLf & "ツーリング" & vbTab & "1" & vbCrLf & "GT+ 100%" & vbTab & "2" & vbCrLf},
            {"heatArr_CP.json", "{" & vbCrLf & "  ""eventName"": ""Spring Cup""," & vbCrLf & "  ""roundName"": ""Control Practice""" & vbCrLf & "}" & vbCrLf & vbCrLf}}
        WriteEventFiles("0901", vFiles)
        Dim vMessages As List(Of String) = Nothing

        Assert.True(WithMessages(Function() New Race.CLiveRace().SendRaceResult("0901"), vMessages))

        Assert.Equal({"Upload Finish"}, vMessages)
        For Each vFile In vFiles
            ' Every file must come back unchanged under live/0901/0.
            Assert.Equal(vFile.Value, Kept("live", "0901", "0", vFile.Key))
        Next
        ' An event with no folder fails.
        Assert.False(WithMessages(Function() New Race.CLiveRace().SendRaceResult("0999"), vMessages))
        Assert.Equal({"Upload False"}, vMessages)
    End Sub

    <Fact>
    Public Sub DeleteResultRemovesTheEventsFilesAndShowsDeleteFinish()
        Dim vLive As New Race.CLiveRace
        ' Two events are stored so the test can show that the delete touches only its own event.
        Assert.True(vLive.SendResult(vLive.GetSID(), "0902", "0", "eventInfo.txt", "x"))
        Assert.True(vLive.SendResult(vLive.GetSID(), "0903", "0", "eventInfo.txt", "y"))
        Dim vMessages As List(Of String) = Nothing

        Assert.True(WithMessages(Function() vLive.DeleteResult("0902"), vMessages))

        Assert.Equal({"Delete Finish"}, vMessages)
        Assert.False(Directory.Exists(Path.Combine(mDataDir, "live", "0902")))
        Assert.Equal("y", Kept("live", "0903", "0", "eventInfo.txt"))
    End Sub

    <Fact>
    Public Sub ClearResultRemovesTheEventsFilesWithoutAMessage()
        Dim vLive As New Race.CLiveRace
        Assert.True(vLive.SendResult(vLive.GetSID(), "0904", "0", "heatArr_QF.json", "{}"))
        Dim vMessages As List(Of String) = Nothing

        ' ClearResult removes files just as DeleteResult does, but the test expects no message
        ' box.
        Assert.True(WithMessages(Function() vLive.ClearResult("0904"), vMessages))

        Assert.Empty(vMessages)
        Assert.False(Directory.Exists(Path.Combine(mDataDir, "live", "0904")))
    End Sub

    <Fact>
    Public Sub UploadEventInfoKeepsTheEventAtTheEntryServer()
        ' The event name contains an ampersand, which must reach the server unchanged.
        Dim vEvent As New Race.CNetEntryEventInfo With {.eventId = 1, .eventName = "Spring & Summer Cup", .firstDate = New Date(2017, 4, 7), .eventDates = 1}

        Assert.True(New Race.CNetEntry().UploadEventInfo(vEvent))

        Dim vKept As String = Kept("entry", "1.txt")
        ' The server keeps key=value lines, each ending in a line feed, with the date written as
        ' year/month/day.
        Assert.Contains("eventName=Spring & Summer Cup" & vbLf, vKept)
        Assert.Contains("firstDate=2017/04/07" & vbLf, vKept)
        Assert.Contains("eventDates=1" & vbLf, vKept)
    End Sub

    <Fact>
    Public Sub AReplyOtherThanOkFailsWithoutAMessage()
        Dim vLive As New Race.CLiveRace
        Dim vMessages As List(Of String) = Nothing

        ' A file name of ".." and an empty event code each get a reply other than ok, and no live
        ' folder is made at all.
        Assert.False(vLive.SendResult(vLive.GetSID(), "0905", "0", "..", "x"))
        Assert.False(WithMessages(Function() vLive.DeleteResult(""), vMessages))
        Assert.Empty(vMessages)
        Assert.False(WithMessages(Function() vLive.ClearResult(""), vMessages))
        Assert.Empty(vMessages)
        Assert.False(Directory.Exists(Path.Combine(mDataDir, "live")))
    End Sub

    <Fact>
    Public Sub AServerThatIsDownFailsAndIsLogged()
        ' The server is stopped first, so every call below fails to reach it.
        mServer.Stop()
        Dim vLive As New Race.CLiveRace
        Dim vMessages As List(Of String) = Nothing
        ' Only the part of the log written after this point is searched, so entries from earlier
        ' runs cannot match.
        Dim vLogStart As Long = If(File.Exists("Exception.log"), New FileInfo("Exception.log").Length, 0)

        Assert.False(vLive.SendResult(vLive.GetSID(), "0906", "0", "eventInfo.txt", "x"))
        Assert.False(New Race.CNetEntry().UploadEventInfo(New Race.CNetEntryEventInfo With {.eventId = 6, .eventName = "Down"}))
        Assert.False(WithMessages(Function() vLive.DeleteResult("0906"), vMessages))
        Assert.Equal({"Delete False"}, vMessages)
        Assert.False(WithMessages(Function() vLive.ClearResult("0906"), vMessages))
        Assert.Equal({"Clear False"}, vMessages)
        ' The folder is created so that SendRaceResult gets as far as the upload before failing.
        WriteEventFiles("0906", New Dictionary(Of String, String) From {{"eventInfo.txt", "x"}})
        WithMessages(Function() vLive.SendRaceResult("0906"), vMessages)
        ' Only the first message is checked.
        Assert.Equal("Upload False", vMessages(0))

        Dim vLog As String = File.ReadAllText("Exception.log").Substring(CInt(vLogStart))
        ' Each failed job's log entry names the job and its arguments: the event code, or the
        ' event ID and name.
        For Each vJob As String In {" SendResult 0906", " UploadEventInfo 6 Down", " DeleteResult 0906", " ClearResult 0906"}
            Assert.Contains(vJob, vLog)
        Next
    End Sub
End Class
