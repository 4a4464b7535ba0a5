Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ResultBoard

''' <summary>
''' Each test gets its own temporary folder as the current directory and the invariant culture, set
''' in the constructor and undone in Dispose. Each test drives FormMain by calling its private timer
''' handler directly instead of waiting for the timer.
''' </summary>
Public Class FormMainTests
    Implements IDisposable

    ''' <summary>
    ''' These hold the process's working directory and the thread's culture from before the test, so
    ''' Dispose can put both back.
    ''' </summary>
    Private ReadOnly mOldDir As String
    Private ReadOnly mOldCulture As Globalization.CultureInfo
    Private ReadOnly mDir As String
    Private ReadOnly mForm As FormMain

    ''' <summary>
    ''' The culture is set and the folder is created before the form exists. Text such as 18.400
    ''' therefore reads the same on any machine, and the new GUID keeps runs from sharing files. The
    ''' tests count on the form reading resultBoard.txt and writing ExceptionRB.log in the current
    ''' directory.
    ''' </summary>
    Public Sub New()
        mOldDir = Environment.CurrentDirectory
        mOldCulture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        mDir = Path.Combine(Path.GetTempPath(), "rbtest" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(mDir)
        Environment.CurrentDirectory = mDir
        mForm = New FormMain
    End Sub

    ''' <summary>
    ''' The form is disposed and the old directory is restored first. Only then is the temporary
    ''' folder deleted, together with its board file and any log.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        mForm.Dispose()
        Environment.CurrentDirectory = mOldDir
        Threading.Thread.CurrentThread.CurrentCulture = mOldCulture
        Directory.Delete(mDir, True)
    End Sub

    ''' <summary>
    ''' Each argument becomes one line of resultBoard.txt. The rewrite gives the file a new last
    ''' write time unless a test sets that time afterwards.
    ''' </summary>
    Private Sub WriteBoardFile(ParamArray pLines() As String)
        File.WriteAllLines(Path.Combine(mDir, "resultBoard.txt"), pLines)
    End Sub

    ''' <summary>
    ''' Runs one pass of the form's timer handler synchronously through reflection, with no sender.
    ''' If the handler were renamed, GetMethod would return Nothing and the call would throw.
    ''' </summary>
    Private Sub Tick()
        GetType(FormMain).GetMethod("TimerUpdate_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(mForm, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The search covers all nested controls, so labels inside the event group box are found. A
    ''' name with no match throws instead of returning empty text.
    ''' </summary>
    Private Function LabelText(pName As String) As String
        Return mForm.Controls.Find(pName, True)(0).Text
    End Function

    ''' <summary>
    ''' A header line that starts with # and holds three tab fields fills the event, class and
    ''' result type captions. A six-field row fills row 1: "L" is added to the lap count, and best
    ''' lap 18.4 shows as 18.400. Row 2 stays blank.
    ''' </summary>
    <Fact>
    Public Sub TickShowsRowsAndCaptionsFromFile()
        WriteBoardFile("#Spring Cup" & vbTab & "GT" & vbTab & "Final A",
                       "1" & vbTab & "Taro" & vbTab & "Blue" & vbTab & "32" & vbTab & "10:05.123" & vbTab & "18.4")
        Tick()
        Assert.Equal({"Spring Cup", "GT", "Final A"}, {LabelText("GroupBoxEventName"), LabelText("LabelClass"), LabelText("LabelResultType")})
        Assert.Equal({"1", "Taro", "Blue", "32L", "10:05.123", "18.400"},
                     {LabelText("LabelNo1"), LabelText("LabelName1"), LabelText("LabelTeam1"), LabelText("LabelLap1"), LabelText("LabelRaceTime1"), LabelText("LabelBestLap1")})
        Assert.Equal("", LabelText("LabelName2"))
    End Sub

    ''' <summary>
    ''' The second write is stamped with the same time as the first, so the next tick keeps the old
    ''' name. Only moving the time forward by five seconds makes the board reload.
    ''' </summary>
    <Fact>
    Public Sub TickReloadsOnlyWhenFileTimeChanges()
        Dim vFile = Path.Combine(mDir, "resultBoard.txt")
        WriteBoardFile("1" & vbTab & "Old" & vbTab & "T" & vbTab & "5" & vbTab & "1:00.0" & vbTab & "12")
        Dim vTime = New Date(2026, 5, 1, 10, 0, 0)
        File.SetLastWriteTime(vFile, vTime)
        Tick()
        WriteBoardFile("1" & vbTab & "New" & vbTab & "T" & vbTab & "6" & vbTab & "1:10.0" & vbTab & "12")
        File.SetLastWriteTime(vFile, vTime)
        Tick()
        Assert.Equal("Old", LabelText("LabelName1"))
        File.SetLastWriteTime(vFile, vTime.AddSeconds(5))
        Tick()
        Assert.Equal("New", LabelText("LabelName1"))
    End Sub

    ''' <summary>
    ''' Once the file is gone, a tick puts back the default captions and blanks the row labels that
    ''' the first tick filled.
    ''' </summary>
    <Fact>
    Public Sub TickClearsBoardWhenFileIsDeleted()
        WriteBoardFile("#Ev" & vbTab & "Cls" & vbTab & "Type",
                       "1" & vbTab & "Taro" & vbTab & "Blue" & vbTab & "32" & vbTab & "10:05.123" & vbTab & "18.4")
        Tick()
        File.Delete(Path.Combine(mDir, "resultBoard.txt"))
        Tick()
        Assert.Equal({"Event Name Here", "Class Name", "Result Type"}, {LabelText("GroupBoxEventName"), LabelText("LabelClass"), LabelText("LabelResultType")})
        Assert.Equal({"", "", ""}, {LabelText("LabelNo1"), LabelText("LabelName1"), LabelText("LabelBestLap1")})
    End Sub

    ''' <summary>
    ''' Only the three-field header and rows with six or more fields show. The two-field header, the
    ''' $ line, the blank line and the five-field row B change nothing, so C moves up to row 2 and
    ''' row 3 stays empty.
    ''' </summary>
    <Fact>
    Public Sub ReadSkipsShortHeaderShortRowsCommentsAndBlankLines()
        WriteBoardFile("#Ev" & vbTab & "Cls" & vbTab & "Type",
                       "#Other" & vbTab & "Two",
                       "$comment",
                       "",
                       "1" & vbTab & "A" & vbTab & "T" & vbTab & "5" & vbTab & "1:00.0" & vbTab & "12.5",
                       "2" & vbTab & "B" & vbTab & "T" & vbTab & "5" & vbTab & "1:01.0",
                       "3" & vbTab & "C" & vbTab & "T" & vbTab & "4" & vbTab & "1:10.0" & vbTab & "13" & vbTab & "extra")
        Tick()
        Assert.Equal({"Ev", "Cls", "Type"}, {LabelText("GroupBoxEventName"), LabelText("LabelClass"), LabelText("LabelResultType")})
        Assert.Equal({"A", "C", ""}, {LabelText("LabelName1"), LabelText("LabelName2"), LabelText("LabelName3")})
    End Sub

    ''' <summary>
    ''' Lap "x" is not a number, so reading stops at row B. Row A still shows, but B and the later
    ''' row C do not, and ExceptionRB.log names LoadEventData.
    ''' </summary>
    <Fact>
    Public Sub NonNumericLapEndsReadAndIsLogged()
        WriteBoardFile("1" & vbTab & "A" & vbTab & "T" & vbTab & "5" & vbTab & "1:00.0" & vbTab & "12.5",
                       "2" & vbTab & "B" & vbTab & "T" & vbTab & "x" & vbTab & "1:01.0" & vbTab & "12.6",
                       "3" & vbTab & "C" & vbTab & "T" & vbTab & "4" & vbTab & "1:10.0" & vbTab & "13")
        Tick()
        Assert.Equal({"A", ""}, {LabelText("LabelName1"), LabelText("LabelName2")})
        Assert.Contains("LoadEventData", File.ReadAllText(Path.Combine(mDir, "ExceptionRB.log")))
    End Sub

    ''' <summary>
    ''' Thirty rows fill only the 25 labels, D1 to D25. No log file is written, so the extra rows
    ''' are dropped without an exception.
    ''' </summary>
    <Fact>
    Public Sub MoreThan25RowsShowsFirst25()
        Dim vLines As New List(Of String) From {"#Ev" & vbTab & "Cls" & vbTab & "Type"}
        For i As Integer = 1 To 30
            vLines.Add(i & vbTab & "D" & i & vbTab & "T" & vbTab & "5" & vbTab & "1:00.0" & vbTab & "12")
        Next
        WriteBoardFile(vLines.ToArray())
        Tick()
        Assert.Equal({"D1", "D25"}, {LabelText("LabelName1"), LabelText("LabelName25")})
        Assert.Equal("Ev", LabelText("GroupBoxEventName"))
        Assert.False(File.Exists(Path.Combine(mDir, "ExceptionRB.log")))
    End Sub

    ''' <summary>
    ''' Reaches the generated settings class by reflection and resets it. This keeps a window place
    ''' and size saved by earlier runs out of the test.
    ''' </summary>
    Private Sub ResetSavedWindow()
        Dim vSettings = GetType(FormMain).Assembly.GetType("ResultBoard.My.MySettings")
        CType(vSettings.GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase).Reset()
    End Sub

    ''' <summary>
    ''' Closing the form stores its location and size. A new form shown afterwards opens at the same
    ''' place with the same size.
    ''' </summary>
    <Fact>
    Public Sub WindowKeepsSizeAndPlaceAcrossRestart()
        ResetSavedWindow()
        mForm.Show()
        mForm.Location = New Drawing.Point(120, 90)
        mForm.Size = New Drawing.Size(1000, 750)
        mForm.Close()
        Using vForm As New FormMain
            vForm.Show()
            Assert.Equal(New Drawing.Point(120, 90), vForm.Location)
            Assert.Equal(New Drawing.Size(1000, 750), vForm.Size)
            vForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' A location 2000 pixels right of the primary screen is saved on close. The next form does not
    ''' open at that corner but at 0,0.
    ''' </summary>
    <Fact>
    Public Sub WindowWithSavedCornerOnNoScreenOpensAtOrigin()
        mForm.Show()
        Dim vBounds = Screen.PrimaryScreen.Bounds
        mForm.Location = New Drawing.Point(vBounds.Right + 2000, 100)
        mForm.Close()
        Using vForm As New FormMain
            vForm.Show()
            Assert.Equal(New Drawing.Point(0, 0), vForm.Location)
            vForm.Close()
        End Using
    End Sub
End Class
