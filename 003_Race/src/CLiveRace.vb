' Uploads an event's result files from a csv folder beside the executable to a live-results
' server, and asks that server to delete or clear an event's results. The constructor fixes the
' csv base folder and the account identifier once, and every request sends that identifier along
' with the event code. SendRaceResult reads each file through GetCsvFileToStr and posts its text
' through SendResult, one form-encoded POST per file. A request counts as successful only when the
' server answers exactly "OK". Requests that throw append a line to Exception.log in the current
' working directory.
Imports System.Net
Imports System.Data.SQLite
Imports System.IO

Public Class CLiveRace
  ''' <summary>
  ''' Shared by all instances, so one assignment redirects every later request, including requests
  ''' from instances that already exist.
  ''' </summary>
  Public Shared ServerName As String = "https://live.sytenix.example"
  ''' <summary>
  ''' Ends with a backslash, so an event code appended to it forms the event folder path directly.
  ''' </summary>
  Private csvBaseDir As String
  ''' <summary>
  ''' Read once at construction. SendResult receives it as a parameter, while DeleteResult and
  ''' ClearResult read it here directly.
  ''' </summary>
  Private sid As String
  Public Sub New()
    ' The running assembly's folder plus csv\, e.g. C:\App\csv\ when the assembly is
    ' C:\App\Race.exe.
    csvBaseDir = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) + "\csv\"
    sid = GetSID()
  End Sub

  ''' <summary>
  ''' Event-level files go first with class code "0", then the files of every subfolder, each
  ''' under its own folder's name. Event-level failures only show a message and the loop goes on,
  ''' but a missing event folder or the first failed heat file shows one and returns False.
  ''' </summary>
  Public Function SendRaceResult(pEventID As String) As Boolean
    ' Output buffer shared by all heat files; GetCsvFileToStr overwrites it before each send.
    Dim result As String = ""
    ' Built without a separator, relying on csvBaseDir's trailing backslash. The event-level sends
    ' below run before the folder check, and each one skips a file that does not exist without
    ' showing a message.
    Dim eventDir As String = csvBaseDir & pEventID
    ' フォルダ下のファイルをフォルダ毎にわけてcsvの文字列化
    SendResultFile(pEventID, eventDir, "0", "classInfo.txt")
    SendResultFile(pEventID, eventDir, "0", "eventInfo.txt")
    SendResultFile(pEventID, eventDir, "0", "heatArr_CP.json")
    SendResultFile(pEventID, eventDir, "0", "heatArr_QF.json")
    SendResultFile(pEventID, eventDir, "0", "heatArr_Final.json")
    ' クラスディレクトリ一覧
    If Not Directory.Exists(eventDir) Then
      MsgBox("Upload False", vbOKOnly)
      Return False
    End If
    ' AllDirectories also returns nested folders, so a subfolder at any depth is sent as its own
    ' class, named by its last path segment.
    Dim classDirs As String() = Directory.GetDirectories(eventDir, "*", SearchOption.AllDirectories)
    For classDirCnt = 0 To classDirs.Count - 1 Step 1
      Dim dirName As String() = classDirs(classDirCnt).Split("\"c)
      ' The class code is the last path segment, i.e. the folder's own name.
      Dim classCD As String = dirName(dirName.Count - 1)
      ' 送るファイル一覧
      Dim sendFiles As String() = Directory.GetFiles(classDirs(classDirCnt), "*", SearchOption.TopDirectoryOnly)
      For sendFileCnt = 0 To sendFiles.Count - 1 Step 1
        ' Unlike the event-level files, an empty or vanished file here aborts the whole upload.
        If GetCsvFileToStr(sendFiles(sendFileCnt), result) Then
          ' The file name fills the heat name parameter.
          If SendResult(sid, pEventID, classCD, Path.GetFileName(sendFiles(sendFileCnt)), result) Then
            Continue For
          Else
            MsgBox("Upload False", vbOKOnly)
            Return False
          End If
        Else
          MsgBox("Upload False", vbOKOnly)
          Return False
        End If
      Next
    Next
    MsgBox("Upload Finish", vbOKOnly)
    Return True
  End Function

  ''' <summary>
  ''' Reads the whole file as UTF-8 into pString and returns True only when the file exists and
  ''' holds at least one character. When the file is missing, pString keeps whatever value it had.
  ''' </summary>
  Public Function GetCsvFileToStr(pFileName As String, ByRef pString As String) As Boolean
    If File.Exists(pFileName) = True Then
      Dim sReader As New StreamReader(pFileName, System.Text.Encoding.GetEncoding("utf-8"))
      pString = sReader.ReadToEnd()
      sReader.Close()
      If pString.Length > 0 Then
        Return True
      Else
        Return False
      End If
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' Posts one file's text as a form field and returns True only for the reply "OK". No network
  ''' interface, a request that throws, or any other reply all give False.
  ''' </summary>
  Public Function SendResult(pSid As String, pEventCD As String, pClassCD As String, pHeatName As String, pResultBody As String) As Boolean
    ' Only checks that some network interface is up, not that the server is reachable; the Try
    ' below covers the remaining failures.
    Dim IsConnected As Boolean = System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable()
    If IsConnected = False Then
      Return False
    End If
    Dim uri As String = ServerName & "/live/reciveResult.php"
    Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")
    Dim keyString As String = "YOUR_API_KEY"
    ' The sid and every value after it are URL-encoded, so characters such as & or = inside the
    ' file body cannot split the form fields.
    Dim sendData As String = "key=" & keyString & "&sid=" & WebUtility.UrlEncode(pSid) & "&eventCD=" & WebUtility.UrlEncode(pEventCD) & "&classCD=" & WebUtility.UrlEncode(pClassCD) & "&heatName=" & WebUtility.UrlEncode(pHeatName) & "&resultBody=" & WebUtility.UrlEncode(pResultBody)

    Dim wc As New System.Net.WebClient
    ' This encoding decides how UploadString turns the form string into bytes.
    wc.Encoding = enc
    wc.Headers.Add(System.Net.HttpRequestHeader.ContentType, "application/x-www-form-urlencoded")

    Dim res As String = ""
    Try
      res = wc.UploadString(uri, sendData)
    Catch ex As Exception
      ' The log records only the time, the method name and the event code, not the exception
      ' itself.
      My.Computer.FileSystem.WriteAllText("Exception.log", Now.ToString & " SendResult " & pEventCD & vbCrLf, True, System.Text.Encoding.ASCII)
      wc.Dispose()
      Return False
    End Try
    wc.Dispose()
    ' The comparison is exact and case-sensitive, so a reply with a trailing newline or whitespace
    ' counts as failure.
    If res = "OK" Then
      Return True
    Else
      Return False
    End If
  End Function
  ''' <summary>
  ''' Sends one event-level file under the given class code, using the file name as the heat name. A
  ''' missing file is skipped silently. A read or send failure shows a message but never stops the
  ''' caller.
  ''' </summary>
  Private Sub SendResultFile(pEventId As String, pEventDir As String, pClassCD As String, pFilename As String)
    Dim targetFilePath As String = pEventDir + "\" + pFilename
    If File.Exists(targetFilePath) Then
      ' ファイル
      Dim fileStr As String = ""
      If GetCsvFileToStr(targetFilePath, fileStr) Then
        If Not SendResult(sid, pEventId, pClassCD, pFilename, fileStr) Then
          MsgBox("Upload False", vbOKOnly)
          Return
        End If
      Else
        MsgBox("Upload False", vbOKOnly)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Asks the server to delete the event's results. Unlike SendResult, the sid and event code go
  ''' into the form unencoded. Success and a thrown request each show a message, while a non-OK
  ''' reply returns False without one.
  ''' </summary>
  Public Function DeleteResult(pEventCD As String) As Boolean
    Dim IsConnected As Boolean = System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable()
    If IsConnected = False Then
      Return False
    End If
    Dim uri As String = ServerName & "/live/deleteResult.php"
    Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")
    Dim keyString As String = "YOUR_API_KEY"
    Dim sendData As String = "key=" & keyString & "&sid=" & sid & "&eventCD=" & pEventCD

    Dim wc As New System.Net.WebClient
    wc.Encoding = enc
    wc.Headers.Add(System.Net.HttpRequestHeader.ContentType, "application/x-www-form-urlencoded")

    Dim res As String = ""
    Try
      res = wc.UploadString(uri, sendData)
    Catch ex As Exception
      My.Computer.FileSystem.WriteAllText("Exception.log", Now.ToString & " DeleteResult " & pEventCD & vbCrLf, True, System.Text.Encoding.ASCII)
      wc.Dispose()
      MsgBox("Delete False", vbOKOnly)
      Return False
    End Try
    wc.Dispose()
    If res = "OK" Then
      MsgBox("Delete Finish", vbOKOnly)
      Return True
    Else
      Return False
    End If
  End Function
  ''' <summary>
  ''' Same request shape as DeleteResult, sent to the clear endpoint. It shows a message only when
  ''' the request throws, never on success or on a non-OK reply.
  ''' </summary>
  Public Function ClearResult(pEventCD As String) As Boolean
    Dim IsConnected As Boolean = System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable()
    If IsConnected = False Then
      Return False
    End If
    Dim uri As String = ServerName & "/live/clearResult.php"
    Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")
    Dim keyString As String = "YOUR_API_KEY"
    Dim sendData As String = "key=" & keyString & "&sid=" & sid & "&eventCD=" & pEventCD

    Dim wc As New System.Net.WebClient
    wc.Encoding = enc
    wc.Headers.Add(System.Net.HttpRequestHeader.ContentType, "application/x-www-form-urlencoded")

    Dim res As String = ""
    Try
      res = wc.UploadString(uri, sendData)
    Catch ex As Exception
      My.Computer.FileSystem.WriteAllText("Exception.log", Now.ToString & " ClearResult " & pEventCD & vbCrLf, True, System.Text.Encoding.ASCII)
      wc.Dispose()
      MsgBox("Clear False", vbOKOnly)
      Return False
    End Try
    wc.Dispose()
    If res = "OK" Then
      Return True
    Else
      Return False
    End If
  End Function
  ''' <summary>
  ''' Returns the account domain SID of the current Windows user as text, so all accounts of one
  ''' domain send the same value.
  ''' </summary>
  Public Function GetSID() As String
    Using wi As System.Security.Principal.WindowsIdentity = System.Security.Principal.WindowsIdentity.GetCurrent
      Try
        Return wi.User.AccountDomainSid.Value
      Catch ex As NotImplementedException
        ' Mono has no SIDs: the machine name stands for the account domain.
        Return Environment.MachineName
      End Try
    End Using
  End Function
End Class
