' Shows race results on a Windows form with 25 fixed rows of labels, fed from a tab-separated text
' file that is re-read whenever it changes. A timer polls the file's last-write time. On a change,
' LoadEventData rebuilds RunInfos and the header captions from the file, and UpdateBoard copies
' each entry into the row matching its list index and blanks the rest. Errors are appended to a
' log file instead of being shown, except that a failed board update replaces the event caption
' with "error". The window's size, position and maximized state are saved to user settings on
' close, and on load they are restored and checked against the attached screens.
Option Strict On
Option Explicit On

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the shared list and the blank placeholder entry before the designer code runs. The
    ''' data file name is relative, so it is looked up in the process's current directory, not
    ''' necessarily the executable's folder.
    ''' </summary>
    Public Sub New()
        RunInfos = New List(Of CRunInfo)
        dummyRunInfo = New CRunInfo
        fileName = "resultBoard.txt"
        RaceStartTime = Now
        InitializeComponent()
    End Sub

#Region "Board Setting"
    ''' <summary>
    ''' Fills the board from RunInfos in list order, so list index 0 lands in row 1 whatever its Pos
    ''' text says. Every row that has no entry is then emptied, so rows left over from a longer
    ''' earlier load do not remain on screen.
    ''' </summary>
    Private Sub UpdateBoard()
        Try
            For cnt As Integer = 0 To RunInfos.Count - 1
                WriteBoard(cnt, RunInfos(cnt))
            Next
            ' With 3 entries, rows 0 to 2 are written and rows 3 to 24 are cleared. With 30
            ' entries this loop runs zero times, and WriteBoard has no row for indexes 25 to 29,
            ' so those entries are not shown.
            For cnt As Integer = RunInfos.Count To 24
                ClearBoard(cnt, dummyRunInfo)
            Next

        Catch ex As Exception
            ' The file name is passed so the log line identifies where the failure came from. Rows
            ' written before the exception keep their new text, while the remaining rows keep
            ' whatever they showed before.
            PostExceptionLog("UpdateBoard", ex.Message)
            ' The event caption is overwritten here and stays "error" until the next successful
            ' header line is read from the file.
            GroupBoxEventName.Text = "error"
        End Try
    End Sub
    ''' <summary>
    ''' Maps a zero-based position to the label set with suffix pPos + 1. For example, 0 fills
    ''' LabelNo1 through LabelBestLap1 and 24 fills the set ending in 25. A position outside 0 to 24
    ''' matches no Case and changes nothing.
    ''' </summary>
    Private Sub WriteBoard(pPos As Integer, pRunInfo As CRunInfo)
        Select Case pPos
            Case 0
                ' Pos is shown as the text read from the file, so a value such as "DNF" appears
                ' exactly as written there.
                LabelNo1.Text = pRunInfo.Pos
                LabelName1.Text = pRunInfo.Name
                LabelTeam1.Text = pRunInfo.Team
                ' Lap count gets an "L" suffix, so 12 is shown as "12L".
                LabelLap1.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime1.Text = pRunInfo.RaceTime
                ' The column whose labels are named BestLap receives FirstLapTime, formatted with
                ' three decimals. For example, 65.4 is shown as "65.400" and 52.12345 as "52.123".
                ' The decimal separator follows the current culture.
                LabelBestLap1.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 1
                LabelNo2.Text = pRunInfo.Pos
                LabelName2.Text = pRunInfo.Name
                LabelTeam2.Text = pRunInfo.Team
                LabelLap2.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime2.Text = pRunInfo.RaceTime
                LabelBestLap2.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 2
                LabelNo3.Text = pRunInfo.Pos
                LabelName3.Text = pRunInfo.Name
                LabelTeam3.Text = pRunInfo.Team
                LabelLap3.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime3.Text = pRunInfo.RaceTime
                LabelBestLap3.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 3
                LabelNo4.Text = pRunInfo.Pos
                LabelName4.Text = pRunInfo.Name
                LabelTeam4.Text = pRunInfo.Team
                LabelLap4.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime4.Text = pRunInfo.RaceTime
                LabelBestLap4.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 4
                LabelNo5.Text = pRunInfo.Pos
                LabelName5.Text = pRunInfo.Name
                LabelTeam5.Text = pRunInfo.Team
                LabelLap5.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime5.Text = pRunInfo.RaceTime
                LabelBestLap5.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 5
                LabelNo6.Text = pRunInfo.Pos
                LabelName6.Text = pRunInfo.Name
                LabelTeam6.Text = pRunInfo.Team
                LabelLap6.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime6.Text = pRunInfo.RaceTime
                LabelBestLap6.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 6
                LabelNo7.Text = pRunInfo.Pos
                LabelName7.Text = pRunInfo.Name
                LabelTeam7.Text = pRunInfo.Team
                LabelLap7.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime7.Text = pRunInfo.RaceTime
                LabelBestLap7.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 7
                LabelNo8.Text = pRunInfo.Pos
                LabelName8.Text = pRunInfo.Name
                LabelTeam8.Text = pRunInfo.Team
                LabelLap8.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime8.Text = pRunInfo.RaceTime
                LabelBestLap8.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 8
                LabelNo9.Text = pRunInfo.Pos
                LabelName9.Text = pRunInfo.Name
                LabelTeam9.Text = pRunInfo.Team
                LabelLap9.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime9.Text = pRunInfo.RaceTime
                LabelBestLap9.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 9
                LabelNo10.Text = pRunInfo.Pos
                LabelName10.Text = pRunInfo.Name
                LabelTeam10.Text = pRunInfo.Team
                LabelLap10.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime10.Text = pRunInfo.RaceTime
                LabelBestLap10.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 10
                LabelNo11.Text = pRunInfo.Pos
                LabelName11.Text = pRunInfo.Name
                LabelTeam11.Text = pRunInfo.Team
                LabelLap11.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime11.Text = pRunInfo.RaceTime
                LabelBestLap11.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 11
                LabelNo12.Text = pRunInfo.Pos
                LabelName12.Text = pRunInfo.Name
                LabelTeam12.Text = pRunInfo.Team
                LabelLap12.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime12.Text = pRunInfo.RaceTime
                LabelBestLap12.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 12
                LabelNo13.Text = pRunInfo.Pos
                LabelName13.Text = pRunInfo.Name
                LabelTeam13.Text = pRunInfo.Team
                LabelLap13.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime13.Text = pRunInfo.RaceTime
                LabelBestLap13.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 13
                LabelNo14.Text = pRunInfo.Pos
                LabelName14.Text = pRunInfo.Name
                LabelTeam14.Text = pRunInfo.Team
                LabelLap14.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime14.Text = pRunInfo.RaceTime
                LabelBestLap14.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 14
                LabelNo15.Text = pRunInfo.Pos
                LabelName15.Text = pRunInfo.Name
                LabelTeam15.Text = pRunInfo.Team
                LabelLap15.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime15.Text = pRunInfo.RaceTime
                LabelBestLap15.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 15
                LabelNo16.Text = pRunInfo.Pos
                LabelName16.Text = pRunInfo.Name
                LabelTeam16.Text = pRunInfo.Team
                LabelLap16.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime16.Text = pRunInfo.RaceTime
                LabelBestLap16.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 16
                LabelNo17.Text = pRunInfo.Pos
                LabelName17.Text = pRunInfo.Name
                LabelTeam17.Text = pRunInfo.Team
                LabelLap17.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime17.Text = pRunInfo.RaceTime
                LabelBestLap17.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 17
                LabelNo18.Text = pRunInfo.Pos
                LabelName18.Text = pRunInfo.Name
                LabelTeam18.Text = pRunInfo.Team
                LabelLap18.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime18.Text = pRunInfo.RaceTime
                LabelBestLap18.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 18
                LabelNo19.Text = pRunInfo.Pos
                LabelName19.Text = pRunInfo.Name
                LabelTeam19.Text = pRunInfo.Team
                LabelLap19.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime19.Text = pRunInfo.RaceTime
                LabelBestLap19.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 19
                LabelNo20.Text = pRunInfo.Pos
                LabelName20.Text = pRunInfo.Name
                LabelTeam20.Text = pRunInfo.Team
                LabelLap20.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime20.Text = pRunInfo.RaceTime
                LabelBestLap20.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 20
                LabelNo21.Text = pRunInfo.Pos
                LabelName21.Text = pRunInfo.Name
                LabelTeam21.Text = pRunInfo.Team
                LabelLap21.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime21.Text = pRunInfo.RaceTime
                LabelBestLap21.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 21
                LabelNo22.Text = pRunInfo.Pos
                LabelName22.Text = pRunInfo.Name
                LabelTeam22.Text = pRunInfo.Team
                LabelLap22.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime22.Text = pRunInfo.RaceTime
                LabelBestLap22.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 22
                LabelNo23.Text = pRunInfo.Pos
                LabelName23.Text = pRunInfo.Name
                LabelTeam23.Text = pRunInfo.Team
                LabelLap23.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime23.Text = pRunInfo.RaceTime
                LabelBestLap23.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 23
                LabelNo24.Text = pRunInfo.Pos
                LabelName24.Text = pRunInfo.Name
                LabelTeam24.Text = pRunInfo.Team
                LabelLap24.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime24.Text = pRunInfo.RaceTime
                LabelBestLap24.Text = pRunInfo.FirstLapTime.ToString("0.000")
            Case 24
                LabelNo25.Text = pRunInfo.Pos
                LabelName25.Text = pRunInfo.Name
                LabelTeam25.Text = pRunInfo.Team
                LabelLap25.Text = pRunInfo.Lap.ToString & "L"
                LabelRaceTime25.Text = pRunInfo.RaceTime
                LabelBestLap25.Text = pRunInfo.FirstLapTime.ToString("0.000")
        End Select

    End Sub
    ''' <summary>
    ''' Empties all six labels of one row. As in WriteBoard, position 0 is row 1, and any position
    ''' outside 0 to 24 leaves the board unchanged.
    ''' </summary>
    Private Sub ClearBoard(pPos As Integer, pRunInfo As CRunInfo)
        Select Case pPos
            Case 0
                LabelNo1.Text = ""
                LabelName1.Text = ""
                LabelTeam1.Text = ""
                LabelLap1.Text = ""
                LabelRaceTime1.Text = ""
                LabelBestLap1.Text = ""
            Case 1
                LabelNo2.Text = ""
                LabelName2.Text = ""
                LabelTeam2.Text = ""
                LabelLap2.Text = ""
                LabelRaceTime2.Text = ""
                LabelBestLap2.Text = ""
            Case 2
                LabelNo3.Text = ""
                LabelName3.Text = ""
                LabelTeam3.Text = ""
                LabelLap3.Text = ""
                LabelRaceTime3.Text = ""
                LabelBestLap3.Text = ""
            Case 3
                LabelNo4.Text = ""
                LabelName4.Text = ""
                LabelTeam4.Text = ""
                LabelLap4.Text = ""
                LabelRaceTime4.Text = ""
                LabelBestLap4.Text = ""
            Case 4
                LabelNo5.Text = ""
                LabelName5.Text = ""
                LabelTeam5.Text = ""
                LabelLap5.Text = ""
                LabelRaceTime5.Text = ""
                LabelBestLap5.Text = ""
            Case 5
                LabelNo6.Text = ""
                LabelName6.Text = ""
                LabelTeam6.Text = ""
                LabelLap6.Text = ""
                LabelRaceTime6.Text = ""
                LabelBestLap6.Text = ""
            Case 6
                LabelNo7.Text = ""
                LabelName7.Text = ""
                LabelTeam7.Text = ""
                LabelLap7.Text = ""
                LabelRaceTime7.Text = ""
                LabelBestLap7.Text = ""
            Case 7
                LabelNo8.Text = ""
                LabelName8.Text = ""
                LabelTeam8.Text = ""
                LabelLap8.Text = ""
                LabelRaceTime8.Text = ""
                LabelBestLap8.Text = ""
            Case 8
                LabelNo9.Text = ""
                LabelName9.Text = ""
                LabelTeam9.Text = ""
                LabelLap9.Text = ""
                LabelRaceTime9.Text = ""
                LabelBestLap9.Text = ""
            Case 9
                LabelNo10.Text = ""
                LabelName10.Text = ""
                LabelTeam10.Text = ""
                LabelLap10.Text = ""
                LabelRaceTime10.Text = ""
                LabelBestLap10.Text = ""
            Case 10
                LabelNo11.Text = ""
                LabelName11.Text = ""
                LabelTeam11.Text = ""
                LabelLap11.Text = ""
                LabelRaceTime11.Text = ""
                LabelBestLap11.Text = ""
            Case 11
                LabelNo12.Text = ""
                LabelName12.Text = ""
                LabelTeam12.Text = ""
                LabelLap12.Text = ""
                LabelRaceTime12.Text = ""
                LabelBestLap12.Text = ""
            Case 12
                LabelNo13.Text = ""
                LabelName13.Text = ""
                LabelTeam13.Text = ""
                LabelLap13.Text = ""
                LabelRaceTime13.Text = ""
                LabelBestLap13.Text = ""
            Case 13
                LabelNo14.Text = ""
                LabelName14.Text = ""
                LabelTeam14.Text = ""
                LabelLap14.Text = ""
                LabelRaceTime14.Text = ""
                LabelBestLap14.Text = ""
            Case 14
                LabelNo15.Text = ""
                LabelName15.Text = ""
                LabelTeam15.Text = ""
                LabelLap15.Text = ""
                LabelRaceTime15.Text = ""
                LabelBestLap15.Text = ""
            Case 15
                LabelNo16.Text = ""
                LabelName16.Text = ""
                LabelTeam16.Text = ""
                LabelLap16.Text = ""
                LabelRaceTime16.Text = ""
                LabelBestLap16.Text = ""
            Case 16
                LabelNo17.Text = ""
                LabelName17.Text = ""
                LabelTeam17.Text = ""
                LabelLap17.Text = ""
                LabelRaceTime17.Text = ""
                LabelBestLap17.Text = ""
            Case 17
                LabelNo18.Text = ""
                LabelName18.Text = ""
                LabelTeam18.Text = ""
                LabelLap18.Text = ""
                LabelRaceTime18.Text = ""
                LabelBestLap18.Text = ""
            Case 18
                LabelNo19.Text = ""
                LabelName19.Text = ""
                LabelTeam19.Text = ""
                LabelLap19.Text = ""
                LabelRaceTime19.Text = ""
                LabelBestLap19.Text = ""
            Case 19
                LabelNo20.Text = ""
                LabelName20.Text = ""
                LabelTeam20.Text = ""
                LabelLap20.Text = ""
                LabelRaceTime20.Text = ""
                LabelBestLap20.Text = ""
            Case 20
                LabelNo21.Text = ""
                LabelName21.Text = ""
                LabelTeam21.Text = ""
                LabelLap21.Text = ""
                LabelRaceTime21.Text = ""
                LabelBestLap21.Text = ""
            Case 21
                LabelNo22.Text = ""
                LabelName22.Text = ""
                LabelTeam22.Text = ""
                LabelLap22.Text = ""
                LabelRaceTime22.Text = ""
                LabelBestLap22.Text = ""
            Case 22
                LabelNo23.Text = ""
                LabelName23.Text = ""
                LabelTeam23.Text = ""
                LabelLap23.Text = ""
                LabelRaceTime23.Text = ""
                LabelBestLap23.Text = ""
            Case 23
                LabelNo24.Text = ""
                LabelName24.Text = ""
                LabelTeam24.Text = ""
                LabelLap24.Text = ""
                LabelRaceTime24.Text = ""
                LabelBestLap24.Text = ""
            Case 24
                LabelNo25.Text = ""
                LabelName25.Text = ""
                LabelTeam25.Text = ""
                LabelLap25.Text = ""
                LabelRaceTime25.Text = ""
                LabelBestLap25.Text = ""
        End Select
    End Sub
    ''' <summary>
    ''' Puts the three header captions back to their placeholder text and blanks all 25 rows. The
    ''' timer calls this on every tick while the data file is absent.
    ''' </summary>
    Private Sub BoardAllClear()
        GroupBoxEventName.Text = "Event Name Here"
        LabelResultType.Text = "Result Type"
        LabelClass.Text = "Class Name"
        For cnt As Integer = 0 To 24
            ClearBoard(cnt, dummyRunInfo)
        Next
    End Sub
#End Region

#Region "File Setting"
    ''' <summary>
    ''' Appends one line per call to ExceptionRB.log in the current directory, creating the file if
    ''' needed. The line holds the current time in the current culture's format, then the caller
    ''' name and the message, separated by spaces.
    ''' </summary>
    Private Sub PostExceptionLog(pFunctionName As String, pErrorMsg As String)
        ' A failure to write the log is swallowed, because this method is called from inside other
        ' Catch blocks and must not raise a new exception there.
        Try
            Dim errorString As String = Now.ToString & " " & pFunctionName & " " & pErrorMsg & vbCrLf
            My.Computer.FileSystem.WriteAllText("ExceptionRB.log", errorString, True, System.Text.Encoding.UTF8)
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds RunInfos from the data file. A line starting with # sets the captions from three
    ''' tab-separated fields: event name, class, then result type. A line starting with $ is passed
    ''' over. Any other line with at least six tab-separated fields becomes one entry, and blank
    ''' lines are skipped.
    ''' </summary>
    Private Sub LoadEventData()
        ' The list is emptied first, so a missing file, or one with no valid rows, leaves the
        ' board with no entries when UpdateBoard runs.
        RunInfos.Clear()

        If Not My.Computer.FileSystem.FileExists(fileName) Then
            Exit Sub
        End If

        Try
            ' The file is opened read-only with ReadWrite sharing, so the read does not fail while
            ' another process still holds it open for writing.
            Using fs As IO.FileStream =
                        New IO.FileStream(fileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite) _
                        , sr As New IO.StreamReader(fs)

                Dim strLine As String
                Dim tempInfo As CRunInfo
                ' Peek returns -1 at the end of the stream, so the loop reads until every line has
                ' been consumed.
                While sr.Peek > -1
                    strLine = sr.ReadLine
                    If strLine Is Nothing OrElse strLine.Length = 0 Then
                        'skip
                    ElseIf strLine.Substring(0, 1) = "#" Then
                        ' Only the first character is dropped before splitting.
                        ' "#Cup\tOpen\tFinal" puts Cup on the group box, Open on the class label
                        ' and Final on the result-type label.
                        Dim temp() As String = strLine.Substring(1).Split(ControlChars.Tab)
                        ' A header with fewer than three fields leaves all three captions as they
                        ' were. Fields after the third are ignored.
                        If temp.Length >= 3 Then
                            GroupBoxEventName.Text = temp(0)
                            LabelClass.Text = temp(1)
                            LabelResultType.Text = temp(2)
                        End If
                    ElseIf strLine.Substring(0, 1) = "$" Then
                    Else
                        ' An example row is "1\tNAME\tTEAM\t12\t10:23.456\t52.1". Fields after the
                        ' sixth are ignored, and a line with fewer than six fields is dropped
                        ' without any log entry.
                        Dim temp() As String = strLine.Split(ControlChars.Tab)
                        If temp.Length >= 6 Then
                            tempInfo = New CRunInfo
                            tempInfo.Pos = temp(0)
                            tempInfo.Name = temp(1)
                            tempInfo.Team = temp(2)
                            ' CInt uses the current culture and rounds a fractional value, so
                            ' "12.5" becomes 12 with banker's rounding. Non-numeric text throws,
                            ' which ends the whole read at the Catch below.
                            tempInfo.Lap = CInt(temp(3))
                            tempInfo.RaceTime = temp(4)
                            ' CDbl parses with the current culture's decimal separator, so "52.1"
                            ' can fail or be misread under a culture that uses a comma.
                            tempInfo.FirstLapTime = CDbl(temp(5))
                            RunInfos.Add(tempInfo)
                        End If
                    End If
                End While
            End Using

        Catch ex As Exception
            ' After a parse or read failure, RunInfos keeps the rows added before the bad line,
            ' and the caller still displays them.
            PostExceptionLog("LoadEventData", ex.Message)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Polls the file rather than watching it. Work is done only when the file's last-write time
    ''' differs from the one stored at the previous load, so rewriting the file with unchanged
    ''' content but a new timestamp still reloads it.
    ''' </summary>
    Private Sub TimerUpdate_Tick(sender As Object, e As EventArgs) Handles TimerUpdate.Tick
        Try
            If My.Computer.FileSystem.FileExists(fileName) Then
                ' GetFileInfo reads the timestamp fresh on each tick, so this comparison reflects
                ' the file's state at that moment.
                Dim _lastWrite As DateTime = My.Computer.FileSystem.GetFileInfo(fileName).LastWriteTime

                If DateTime.Compare(fileLastUpdate, _lastWrite) <> 0 Then
                    ' The new timestamp is stored before loading, so a file that fails to parse is
                    ' not re-read on every tick. It is read again only after its timestamp changes
                    ' again.
                    fileLastUpdate = _lastWrite

                    ' Loading must come before UpdateBoard, because the board is drawn entirely
                    ' from the RunInfos this call has just rebuilt.
                    LoadEventData()
                    UpdateBoard()
                End If
            Else
                ' While the file is missing, the board is reset on every tick, and the file is
                ' loaded again when it comes back.
                BoardAllClear()
                ' Nothing sets the stored time to DateTime.MinValue, which differs from any real
                ' write time. A recreated file, even one carrying its old timestamp, therefore
                ' passes the compare above and is loaded.
                fileLastUpdate = Nothing
            End If
        Catch ex As Exception
            ' This catches failures from the file-system calls themselves, such as the file being
            ' deleted between the existence check and the timestamp read.
            PostExceptionLog("TimerUpdate_Tick", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The window geometry is written to settings only here, so a process that ends without closing
    ''' the form keeps the previously saved values.
    ''' </summary>
    Private Sub FormMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaveScreenPos()
    End Sub

    ''' <summary>
    ''' The order matters here: the saved geometry is applied first, and ChkWindowPos then checks
    ''' the restored location against the screens.
    ''' </summary>
    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim info = System.Diagnostics.FileVersionInfo.GetVersionInfo(
                          System.Reflection.Assembly.GetExecutingAssembly().Location)
        ' The file version from the executable's version resource is appended to the title. VB
        ' treats a missing version as an empty string, so only the two spaces are added in that
        ' case.
        Me.Text += "  " & info.FileVersion
        LoadScreenPos()

        ChkWindowPos()
    End Sub

    ''' <summary>
    ''' Keeps a restored window reachable when the screen setup has changed since it was saved. Only
    ''' the top-left corner is tested, so a window whose corner is on a screen stays put even if
    ''' most of it is off.
    ''' </summary>
    Private Sub ChkWindowPos()
        For count As Integer = 0 To System.Windows.Forms.Screen.AllScreens.Count - 1
            Dim LeftPos = System.Windows.Forms.Screen.AllScreens(count).Bounds.X
            Dim TopPos = System.Windows.Forms.Screen.AllScreens(count).Bounds.Y
            Dim Width = System.Windows.Forms.Screen.AllScreens(count).Bounds.Width
            Dim Height = System.Windows.Forms.Screen.AllScreens(count).Bounds.Height
            ' The bounds test includes both edges. With one 1920x1080 screen at (0,0), a corner at
            ' (1920,1080) counts as on screen, while (3000,200) matches no screen and falls
            ' through.
            If LeftPos <= Me.Location.X And Me.Location.X <= LeftPos + Width And
           TopPos <= Me.Location.Y And Me.Location.Y <= TopPos + Height Then
                Exit Sub
            End If
        Next

        ' The window moves to the primary origin and leaves the maximized state, so it appears at
        ' its saved size in a known visible spot.
        Me.Location = New System.Drawing.Point(0, 0)
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' If the window is maximized when this runs, the saved size and location are those of the
    ''' maximized window. MaxScreen records the state separately. A minimized window keeps what was
    ''' saved before.
    ''' </summary>
    Private Sub SaveScreenPos()
        ' Saving is skipped here because the location Windows reports for a minimized form lies
        ' far off every screen, and restoring it would place the window out of view.
        If Me.WindowState = FormWindowState.Minimized Then Return
        My.Settings.FormHight = Me.Size.Height
        My.Settings.FormWidth = Me.Size.Width
        My.Settings.FormPosX = Me.Location.X
        My.Settings.FormPosY = Me.Location.Y
        If Me.WindowState = FormWindowState.Maximized Then
            My.Settings.MaxScreen = True
        Else
            My.Settings.MaxScreen = False
        End If

        ' Without this call, the values set above would last only for the current process.
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Size is applied before location, and the maximized state last, so a saved maximized window
    ''' opens maximized. The location set here may still be replaced by ChkWindowPos if it is off
    ''' every screen.
    ''' </summary>
    Private Sub LoadScreenPos()
        Me.Size = New System.Drawing.Size(My.Settings.FormWidth, My.Settings.FormHight)
        Me.Location = New System.Drawing.Point(My.Settings.FormPosX, My.Settings.FormPosY)

        If My.Settings.MaxScreen Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            ' The components container is disposed only on the explicit dispose path. When
            ' disposing is False, only the base class cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing this in Finally runs the base form's cleanup even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
