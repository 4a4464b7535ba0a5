Imports System.IO

' Event Settings' Web Result Upload and Delete and Web Entry Open, clicked on FormEvent with the
' stand-in server started here on a free loopback port.
Public Class UploadScreenTests
    Implements IDisposable

    ''' <summary>
    ''' VB runs field initializers before the constructor body, so each test instance gets FormEvent
    ''' shown over a new database before the server starts.
    ''' </summary>
    Private mForm As Race.FormEvent = OpenEventForm()
    Private mServer As LiveEntryServer.LiveEntryServer
    ''' <summary>
    ''' A unique temp folder for each test instance keeps one test's files apart from another's;
    ''' Dispose deletes it.
    ''' </summary>
    Private mDataDir As String = Path.Combine(Path.GetTempPath(), "live-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' Port 0 lets the system pick a free loopback port, and the probe is stopped so the server
        ' can bind that same port.
        Dim vProbe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        vProbe.Start()
        Dim vPort As Integer = CType(vProbe.LocalEndpoint, Net.IPEndPoint).Port
        vProbe.Stop()
        mServer = New LiveEntryServer.LiveEntryServer(vPort, mDataDir)
        mServer.Start()
        ' Both ServerName fields are set through the class name, so each test points both clients
        ' at its own server.
        Race.CLiveRace.ServerName = "http://127.0.0.1:" & vPort
        Race.CNetEntry.ServerName = "http://127.0.0.1:" & vPort
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mServer.Stop()
        If Directory.Exists(mDataDir) Then Directory.Delete(mDataDir, True)
        ' Deletes eventInfo.txt and classInfo.txt under csv\0001 beside the Race assembly, so they
        ' don't carry into the next test.
        Dim vDir As String = Path.GetDirectoryName(GetType(Race.FormMain).Assembly.Location) & "\csv\0001"
        For Each vName As String In {"eventInfo.txt", "classInfo.txt"}
            If File.Exists(vDir & "\" & vName) Then File.Delete(vDir & "\" & vName)
        Next
    End Sub

    ' Event 1 added with Event Settings' Add, then its classes with the class tab's Add, each
    ' dialog filled and closed with its OK button.
    Private Sub AddEvent(pName As String, pFirstDay As Date, pDays As Integer, ParamArray pClasses As String())
        ' Answering hands each new modal dialog to the lambda; clicking OK closes it and lets the
        ' click handler return.
        Answering(Sub() Click(mForm, "ButtonEventAdd_Click"),
                  Sub(f)
                      f.Controls.Find("TextBoxEventName", True)(0).Text = pName
                      CType(f.Controls.Find("DateTimePickerFirstDay", True)(0), DateTimePicker).Value = pFirstDay
                      ' Index is pDays - 1, so a two-day event picks index 1.
                      CType(f.Controls.Find("ComboBoxEventDates", True)(0), ComboBox).SelectedIndex = pDays - 1
                      CType(f.Controls.Find("ButtonOK", True)(0), Button).PerformClick()
                  End Sub)
        ' Classes are added in the order given; the upload test expects Touring as code 1 and GT
        ' as code 2.
        For Each vClass As String In pClasses
            Answering(Sub() Click(mForm, "ButtonClassAdd_Click"),
                      Sub(f)
                          f.Controls.Find("TextBoxClassName", True)(0).Text = vClass
                          CType(f.Controls.Find("ButtonOK", True)(0), Button).PerformClick()
                      End Sub)
        Next
    End Sub

    ''' <summary>
    ''' Returns Nothing rather than throwing when the server kept no such file.
    ''' </summary>
    Private Function Kept(ParamArray pParts As String()) As String
        Dim vPath As String = Path.Combine(mDataDir, Path.Combine(pParts))
        Return If(File.Exists(vPath), File.ReadAllText(vPath), Nothing)
    End Function

    <Fact>
    Public Sub UploadClearsTheEventThenSendsItsEventAndClassInfoAndShowsUploadFinish()
        AddEvent("Spring Cup", New Date(2024, 5, 3), 2, "Touring", "GT")
        ' A heat under class 3, which AddEvent never creates, so only the clear can remove it.
        Dim vStale As String = Path.Combine(mDataDir, "live", "0001", "3")
        Directory.CreateDirectory(vStale)
        File.WriteAllText(Path.Combine(vStale, "Heat 1"), "old")

        Dim vMessages As List(Of String) = Answering(Sub() Click(mForm, "ButtonResultSend_Click"))

        Assert.Equal({"Upload Finish"}, vMessages)
        ' Event info is kept under class code 0: the name, then year, month, day and day count,
        ' tab-separated.
        Assert.Equal("#Event Info File" & vbTab & "v1" & vbCrLf & "Spring Cup" & vbCrLf & "2024" & vbTab & "05" & vbTab & "03" & vbTab & "2",
                     Kept("live", "0001", "0", "eventInfo.txt"))
        Assert.Equal("#Class Info File" & vbTab & "v" & vbCrLf & "Touring" & vbTab & "1" & vbCrLf & "GT" & vbTab & "2" & vbCrLf,
                     Kept("live", "0001", "0", "classInfo.txt"))
        ' The clear deleted the whole event folder before the upload, so the class 3 heat is gone.
        Assert.False(Directory.Exists(vStale))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheUploadedEventAndShowsDeleteFinish()
        AddEvent("Spring Cup", New Date(2024, 5, 3), 1, "Touring")
        ' A first upload so the delete has something to remove.
        Answering(Sub() Click(mForm, "ButtonResultSend_Click"))
        Assert.NotNull(Kept("live", "0001", "0", "eventInfo.txt"))

        Dim vMessages As List(Of String) = Answering(Sub() Click(mForm, "ButtonResultDelete_Click"))

        Assert.Equal({"Delete Finish"}, vMessages)
        ' Delete removes the whole event 0001 folder, class 0 included.
        Assert.False(Directory.Exists(Path.Combine(mDataDir, "live", "0001")))
    End Sub

    <Fact>
    Public Sub EntryOpenUploadsItsEventInfoWithoutAMessage()
        ' No event is added here; the values checked are those FormEvent holds right after
        ' OpenEventForm.
        Dim vMessages As List(Of String) = Answering(Sub() Click(mForm, "ButtonEntryOpen_Click"))

        Assert.Empty(vMessages)
        ' The server keeps each entry upload as entry/EVENTID.txt, one name=value line ending in
        ' LF.
        Dim vKept As String = Kept("entry", "1.txt")
        Assert.Contains("eventId=1" & vbLf, vKept)
        Assert.Contains("eventName=test event name" & vbLf, vKept)
        Assert.Contains("firstDate=2017/04/07" & vbLf, vKept)
    End Sub

    <Fact>
    Public Sub UploadWithTheServerStoppedReportsTheFailedClearAndUploads()
        AddEvent("Spring Cup", New Date(2024, 5, 3), 1, "Touring")
        ' With the listener closed, every post from the click fails.
        mServer.Stop()

        Dim vMessages As List(Of String) = Answering(Sub() Click(mForm, "ButtonResultSend_Click"))

        Assert.Equal("Clear False", vMessages(0))
        ' Only the first two upload failures after the clear failure are checked; later messages
        ' are not.
        Assert.Equal({"Upload False", "Upload False"}, vMessages.Skip(1).Take(2))
        ' No request reached the server, so its data folder was never created.
        Assert.False(Directory.Exists(mDataDir))
    End Sub
End Class
