''' <summary>
''' The start window. It opens the database and holds the objects the other screens reach
''' through it; its one button opens Event Settings.
''' </summary>
Public Class FormMain
    Public mDecoder As CDecoder_Base
    Public mEvent As CEvent
    Public mResult As CResult
    Public mGrouping As CGrouping

    Public ReadOnly Property DialogCopies As DialogCopies
        Get
            Return My.Forms.DialogCopies
        End Get
    End Property

    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        SettingsUpgradeHelper.UpgradeIfNeeded()
        mDecoder = New CDecoder_Base(My.Settings.dbFileName)
        mEvent = New CEvent
        mResult = New CResult
        mGrouping = New CGrouping
        CLiveRace.ServerName = My.Settings.liveServerName
        CNetEntry.ServerName = My.Settings.entryServerName
    End Sub

    Private Sub ButtonEvent_Click(sender As Object, e As EventArgs) Handles ButtonEvent.Click
        FormEvent.ShowDialog(Me)
    End Sub

    Private Function EventDir() As String
        Dim vDir As String = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location) & "\csv\" & mEvent.EventID.ToString("0000")
        System.IO.Directory.CreateDirectory(vDir)
        Return vDir
    End Function

    ''' <summary>eventInfo.txt: name, then year, month, day and number of days.</summary>
    Public Sub ExportEventInfo()
        Dim text As String = "#Event Info File" & vbTab & "v1" & vbCrLf
        text &= mEvent.EventName & vbCrLf
        text &= mEvent.Firstdate.ToString("yyyy") & vbTab & mEvent.Firstdate.ToString("MM") & vbTab & mEvent.Firstdate.ToString("dd") & vbTab & mEvent.EventDates.ToString()
        My.Computer.FileSystem.WriteAllText(EventDir() & "\eventInfo.txt", text, False)
    End Sub

    ''' <summary>classInfo.txt: one line a class, name and ID, in running order.</summary>
    Public Sub ExportClassInfo()
        Dim text As String = "#Class Info File" & vbTab & "v" & vbCrLf
        For Each vClass As CRaceClass In mEvent.ClassList
            text &= vClass.ClassName & vbTab & vClass.ID.ToString() & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(EventDir() & "\classInfo.txt", text, False)
    End Sub
End Class
