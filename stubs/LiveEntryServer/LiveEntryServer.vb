' A stand-in for the two outside services Race posts to, for runs and tests on this machine:
' the live-results service (live/reciveResult.php, live/deleteResult.php, live/clearResult.php,
' posted by CLiveRace) and the entry service (sytenix/reciveEvent.php, posted by CNetEntry).
' It listens on http://127.0.0.1:PORT/ only and keeps what it receives under the folder DIR:
'   DIR/live/EVENT/CLASS/NAME  each result file, under its event and class code
'   DIR/entry/EVENTID.txt      the uploaded event info, one field a line
' Delete and clear remove the event's folder. A request it understands gets "OK", a malformed
' one "NG", any other path 404.
' Run: mono LiveEntryServer.exe PORT DIR
Public Class LiveEntryServer
    Private mListener As New HttpListener
    Private mDataDir As String

    Public Sub New(pPort As Integer, pDataDir As String)
        mDataDir = Path.GetFullPath(pDataDir)
        mListener.Prefixes.Add("http://127.0.0.1:" & pPort & "/")
    End Sub

    Public Sub Start()
        mListener.Start()
        Dim vThread As New Threading.Thread(AddressOf Serve)
        vThread.IsBackground = True
        vThread.Start()
    End Sub

    Public Sub [Stop]()
        mListener.Close()
    End Sub

    Private Sub Serve()
        Do
            Dim vContext As HttpListenerContext
            Try
                vContext = mListener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim vStatus As Integer = 200
            Dim vReply As String = Answer(vContext.Request, vStatus)
            Dim vBytes As Byte() = Encoding.UTF8.GetBytes(vReply)
            vContext.Response.StatusCode = vStatus
            vContext.Response.ContentType = "text/plain; charset=utf-8"
            vContext.Response.OutputStream.Write(vBytes, 0, vBytes.Length)
            vContext.Response.Close()
        Loop
    End Sub

    Private Function Answer(pRequest As HttpListenerRequest, ByRef pStatus As Integer) As String
        Dim vForm As Dictionary(Of String, String)
        Using vReader As New StreamReader(pRequest.InputStream, Encoding.UTF8)
            vForm = ParseForm(vReader.ReadToEnd())
        End Using
        Select Case pRequest.HttpMethod & " " & pRequest.Url.AbsolutePath
            Case "POST /live/reciveResult.php"
                If Not AreNames(vForm, "key", "sid", "eventCD", "classCD", "heatName") OrElse Not vForm.ContainsKey("resultBody") Then Return "NG"
                Dim vDir As String = Path.Combine(mDataDir, "live", vForm("eventCD"), vForm("classCD"))
                Directory.CreateDirectory(vDir)
                File.WriteAllText(Path.Combine(vDir, vForm("heatName")), vForm("resultBody"))
                Return "OK"
            Case "POST /live/deleteResult.php", "POST /live/clearResult.php"
                If Not AreNames(vForm, "key", "sid", "eventCD") Then Return "NG"
                Dim vDir As String = Path.Combine(mDataDir, "live", vForm("eventCD"))
                If Directory.Exists(vDir) Then Directory.Delete(vDir, True)
                Return "OK"
            Case "POST /sytenix/reciveEvent.php"
                Dim vId, vDates As Integer
                If Not AreNames(vForm, "key", "sId") OrElse Not vForm.ContainsKey("eventName") OrElse Not vForm.ContainsKey("firstDate") _
                    OrElse Not Integer.TryParse(If(vForm.ContainsKey("eventId"), vForm("eventId"), ""), vId) _
                    OrElse Not Integer.TryParse(If(vForm.ContainsKey("eventDates"), vForm("eventDates"), ""), vDates) Then Return "NG"
                Dim vText As New StringBuilder
                For Each vName As String In {"sId", "eventId", "eventName", "firstDate", "eventDates"}
                    vText.Append(vName & "=" & vForm(vName) & vbLf)
                Next
                Directory.CreateDirectory(Path.Combine(mDataDir, "entry"))
                File.WriteAllText(Path.Combine(mDataDir, "entry", vId & ".txt"), vText.ToString())
                Return "OK"
        End Select
        pStatus = 404
        Return "Not Found"
    End Function

    ' The callers send URL-encoded form fields.
    Private Function ParseForm(pBody As String) As Dictionary(Of String, String)
        Dim vForm As New Dictionary(Of String, String)
        For Each vPair As String In pBody.Split("&"c)
            Dim vEq As Integer = vPair.IndexOf("="c)
            If vEq > 0 Then vForm(WebUtility.UrlDecode(vPair.Substring(0, vEq))) = WebUtility.UrlDecode(vPair.Substring(vEq + 1))
        Next
        Return vForm
    End Function

    ' Each field is present and can name one file or folder.
    Private Function AreNames(pForm As Dictionary(Of String, String), ParamArray pNames As String()) As Boolean
        For Each vName As String In pNames
            If Not pForm.ContainsKey(vName) Then Return False
            Dim vValue As String = pForm(vName)
            If vValue = "" OrElse vValue = "." OrElse vValue = ".." OrElse vValue.IndexOfAny("/\".ToCharArray()) >= 0 Then Return False
        Next
        Return True
    End Function
End Class

Module Program
    Sub Main(pArgs As String())
        Dim vPort As Integer
        If pArgs.Length <> 2 OrElse Not Integer.TryParse(pArgs(0), vPort) Then
            Console.Error.WriteLine("usage: mono LiveEntryServer.exe PORT DIR")
            Environment.Exit(2)
        End If
        Dim vServer As New LiveEntryServer(vPort, pArgs(1))
        vServer.Start()
        Console.WriteLine("Listening on http://127.0.0.1:" & vPort & "/, keeping files in " & Path.GetFullPath(pArgs(1)))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
