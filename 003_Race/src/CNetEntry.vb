' Uploads event details to an entry server as a form-encoded POST, and defines the event and class
' data that go with such an upload. CNetEntry reads the current account's identifier once when
' constructed and sends it with each event upload. The two data classes below are plain property
' holders filled by the caller. An upload counts as done only when the server replies exactly
' "OK".
Imports System.Net
Imports System.Data.SQLite

Public Class CNetEntry
  Public Shared ServerName As String = "https://entry.sytenix.example"

  ''' <summary>
  ''' Returns False without contacting the server when no network interface is up. The event id and
  ''' day count are sent as plain numbers and the name is URL-encoded; for example, eventDates 2 is
  ''' sent as eventDates=2.
  ''' </summary>
  Public Function UploadEventInfo(pEventInfo As CNetEntryEventInfo) As Boolean
    Dim IsConnected As Boolean = System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable()
    If IsConnected = False Then
      Return False
    End If

    Dim url As String = CNetEntry.ServerName & "/sytenix/reciveEvent.php"
    Dim node As Uri = New Uri(url)
    Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")
    Dim keyString As String = "YOUR_API_KEY"
    ' firstDate is written as yyyy/MM/dd whatever the current culture.
    Dim sendData As String = "key=" & keyString & "&sId=" & WebUtility.UrlEncode(mSID) & "&eventId=" & pEventInfo.eventId.ToString & "&eventName=" & WebUtility.UrlEncode(pEventInfo.eventName) + "&firstDate=" + pEventInfo.firstDate.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) + "&eventDates=" & pEventInfo.eventDates.ToString
    Dim wc As New WebClient
    wc.Encoding = enc
    wc.Headers.Add(HttpRequestHeader.ContentType, "application/x-www-form-urlencoded")

    Dim res As String = ""
    ' When the request throws, res stays empty, so after logging the function falls through and
    ' returns False.
    Try
      res = wc.UploadString(node, sendData)
    Catch ex As Exception
      wc.Dispose()
      My.Computer.FileSystem.WriteAllText("Exception.log", Now.ToString & " UploadEventInfo " & pEventInfo.eventId & " " & pEventInfo.eventName + vbCrLf, True, System.Text.Encoding.ASCII)
    End Try
    wc.Dispose()
    If res = "OK" Then
      Return True
    Else
      Return False
    End If
  End Function
  Public Function UploadEventClassInfo(pClassInfo As CNetEntryEventClassInfo) As Boolean
    Return True
  End Function

  Private Function IsInternetConnected() As Boolean
    Dim IsConnected As Boolean = System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable()
    If IsConnected = False Then
      Return False
    Else
      Return True
    End If
  End Function

  ''' <summary>
  ''' Filled once by the constructor and sent as the sId field; UploadEventInfo does not read the
  ''' sId property of CNetEntryEventInfo.
  ''' </summary>
  Private mSID As String '実行ユーザーのSID

  ''' <summary>
  ''' Same lookup as CLiveRace.GetSID: the current user's account domain SID.
  ''' </summary>
  Private Function GetSID() As String
    '実行ユーザーのSIDを取得する
    Using wi As System.Security.Principal.WindowsIdentity =
              System.Security.Principal.WindowsIdentity.GetCurrent
      Try
        Return wi.User.AccountDomainSid.Value
      Catch ex As NotImplementedException
        ' Mono has no SIDs: the machine name stands for the account domain.
        Return Environment.MachineName
      End Try
    End Using
  End Function

  Public Sub New()
    mSID = GetSID()
  End Sub
End Class

''' <summary>
''' Holds one event's upload data; UploadEventInfo reads eventId, eventName, firstDate and
''' eventDates from it.
''' </summary>
Public Class CNetEntryEventInfo
  Private _sId As String
  Public Property sId() As String
    Get
      Return _sId
    End Get
    Set(ByVal value As String)
      _sId = value
    End Set
  End Property
  Private _eventId As Integer
  Public Property eventId() As Integer
    Get
      Return _eventId
    End Get
    Set(ByVal value As Integer)
      _eventId = value
    End Set
  End Property
  Private _eventName As String
  Public Property eventName() As String
    Get
      Return _eventName
    End Get
    Set(ByVal value As String)
      _eventName = value
    End Set
  End Property
  Private _firstDate As DateTime
  Public Property firstDate() As DateTime
    Get
      Return _firstDate
    End Get
    Set(ByVal value As DateTime)
      _firstDate = value
    End Set
  End Property
  Private _eventDates As Integer
  Public Property eventDates() As Integer
    Get
      Return _eventDates
    End Get
    Set(ByVal value As Integer)
      _eventDates = value
    End Set
  End Property
  ''' <summary>
  ''' UploadEventInfo does not send this list, and it stays Nothing until the caller assigns one.
  ''' </summary>
  Private _classInfoList As List(Of CNetEntryEventClassInfo)
  Public Property classInfoList() As List(Of CNetEntryEventClassInfo)
    Get
      Return _classInfoList
    End Get
    Set(ByVal value As List(Of CNetEntryEventClassInfo))
      _classInfoList = value
    End Set
  End Property
End Class

''' <summary>
''' Holds one class's numeric id and display name.
''' </summary>
Public Class CNetEntryEventClassInfo
  Private _id As Integer
  Public Property id() As Integer
    Get
      Return _id
    End Get
    Set(ByVal value As Integer)
      _id = value
    End Set
  End Property
  Private _className As String
  Public Property className() As String
    Get
      Return _className
    End Get
    Set(ByVal value As String)
      _className = value
    End Set
  End Property
End Class
