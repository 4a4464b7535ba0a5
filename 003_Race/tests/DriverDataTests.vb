Imports System.IO
Imports Race

Public Class DriverDataTests
    ''' <summary>
    ''' Each driver is written at once, with an empty sub-name and the team "Team", so the tests
    ''' start from stored rows; the returned object carries the ID that Write gives it, and the
    ''' tests then use that ID with Load, Update and Delete.
    ''' </summary>
    Private Shared Function NewDriver(pEventId As Integer, pClassId As Integer, pTpNo As String, pName As String) As CRaceDriver
        Dim vDriver As New CRaceDriver With {.EventID = pEventId, .ClassID = pClassId, .TpNo = pTpNo, .DriverName = pName, .DriverSub = "", .DriverTeam = "Team"}
        vDriver.Write()
        Return vDriver
    End Function

    ''' <summary>
    ''' The names are read back through the main form's read-only database handle, so the tests
    ''' check what was stored rather than the objects in memory; the list keeps the row order that
    ''' SelectEntries returns.
    ''' </summary>
    Private Shared Function DriverNames(pEventId As Integer, pClassId As Integer) As List(Of String)
        Dim vNames As New List(Of String)
        For Each vRow As DataRow In Race.My.MyProject.Forms.FormMain.mDecoder.mDB_UI_ReadOnly.SelectEntries(pEventId, pClassId).Rows
            vNames.Add(vRow("driver_name").ToString)
        Next
        Return vNames
    End Function

    <Fact>
    Public Sub WriteGivesTheNewRowsIdAndLoadReadsItBackInHeat99()
        StartRace()
        ' A first driver is written so that the ID under test belongs to a later row; loading that
        ' ID and getting "Second" back shows that Write reported its own row's ID.
        NewDriver(1, 1, "100", "First")
        Dim vDriver = NewDriver(1, 1, "200", "Second")

        Dim vLoaded As New CRaceDriver
        vLoaded.Load(vDriver.ID)
        Assert.Equal(vDriver.ID, vLoaded.ID)
        Assert.Equal({"200", "Second", "", "Team"}, {vLoaded.TpNo, vLoaded.DriverName, vLoaded.DriverSub, vLoaded.DriverTeam})
        ' Fields the test never set come back as an ungrouped driver's values: "Heat 99" for each
        ' round, 99 for the QF car number and 999 for the final order.
        Assert.Equal({"Heat 99", "Heat 99", "Heat 99"}, {vLoaded.CPHeat, vLoaded.QFHeat, vLoaded.FinalHeat})
        Assert.Equal({99, 999}, {vLoaded.QFCarNo, vLoaded.FinalOrder})
    End Sub

    <Fact>
    Public Sub UpdateStoresTheEditedDriverOnly()
        StartRace()
        Dim vOther = NewDriver(1, 1, "100", "Other")
        Dim vDriver = NewDriver(1, 1, "200", "Before")
        vDriver.DriverName = "After"
        vDriver.CPHeat = "Heat 2"
        ' Update is called on the driver whose name and CP heat were changed, and the other driver
        ' must come back unchanged and in the same place.
        vDriver.Update()

        Dim vLoaded As New CRaceDriver
        vLoaded.Load(vDriver.ID)
        Assert.Equal("After", vLoaded.DriverName)
        Assert.Equal("Heat 2", vLoaded.CPHeat)
        Assert.Equal({"Other", "After"}, DriverNames(1, 1))
    End Sub

    <Fact>
    Public Sub DeleteFreesTheTransponderNumberOfItsClass()
        StartRace()
        Dim vDriver = NewDriver(1, 1, "100", "Gone")
        NewDriver(1, 1, "200", "Stays")
        ' The check runs on a new object that carries only the event, the class and the number;
        ' False means that combination is already taken.
        Assert.False(New CRaceDriver With {.EventID = 1, .ClassID = 1, .TpNo = "100"}.ChkTpNumUnused())

        vDriver.Delete()
        Assert.True(New CRaceDriver With {.EventID = 1, .ClassID = 1, .TpNo = "100"}.ChkTpNumUnused())
        Assert.Equal({"Stays"}, DriverNames(1, 1))
    End Sub

    <Fact>
    Public Sub ATransponderNumberIsUsedOnlyWithinItsEventAndClass()
        StartRace()
        NewDriver(1, 1, "100", "A")
        Assert.False(New CRaceDriver With {.EventID = 1, .ClassID = 1, .TpNo = "100"}.ChkTpNumUnused())
        ' The same number is free in another class of the same event and in the same class of
        ' another event, so a number is only taken within one event and class pair.
        Assert.True(New CRaceDriver With {.EventID = 1, .ClassID = 2, .TpNo = "100"}.ChkTpNumUnused())
        Assert.True(New CRaceDriver With {.EventID = 2, .ClassID = 1, .TpNo = "100"}.ChkTpNumUnused())
    End Sub

    <Fact>
    Public Sub ImportReplacesTheClassListSkipsShortLinesAndNormalisesNames()
        StartRace()
        NewDriver(1, 1, "900", "Old")
        NewDriver(1, 2, "901", "OtherClass")
        ' The file holds four lines: a full row in full-width letters with an ideographic space,
        ' an empty line, a line with only a number, and a line with a number and a half-width
        ' katakana name but no memo or team.
        File.WriteAllText("drivers.txt",
                          "101" & vbTab & "ＴＡＲＯ　ＹＡＭＡＤＡ" & vbTab & "やまだ　たろう" & vbTab & "Ｔｅａｍ１２" & vbLf &
                          vbLf &
                          "102" & vbLf &
                          "103" & vbTab & "ﾊﾅｺ" & vbLf, Text.Encoding.UTF8)

        Dim vImport As New CRaceDriver
        vImport.DriverListImport(1, 1, "drivers.txt")

        Dim vRows = Race.My.MyProject.Forms.FormMain.mDecoder.mDB_UI_ReadOnly.SelectEntries(1, 1).Rows
        ' Two rows remain, 101 and 103: the old driver of class 1 is replaced, the empty line is
        ' skipped and "102" is skipped because it has no name.
        Assert.Equal(2, vRows.Count)
        ' Full-width Latin letters and the ideographic space become ASCII, and the hiragana memo
        ' becomes katakana.
        Assert.Equal({"101", "TARO YAMADA", "ヤマダ タロウ", "Team12"},
                     {vRows(0)("tp_no"), vRows(0)("driver_name"), vRows(0)("driver_memo"), vRows(0)("driver_team")})
        ' A line without memo or team fields stores both as empty strings, and the half-width
        ' katakana name becomes full-width.
        Assert.Equal({"103", "ハナコ", "", ""},
                     {vRows(1)("tp_no"), vRows(1)("driver_name"), vRows(1)("driver_memo"), vRows(1)("driver_team")})
        ' Class 2 of the same event keeps its driver, so the import replaces only the target
        ' class.
        Assert.Equal({"OtherClass"}, DriverNames(1, 2))
    End Sub

    <Fact>
    Public Sub SuggestionsListDriversOfAllEventsOnceAndHideAndRestoreThem()
        StartRace()
        NewDriver(1, 1, "100", "Taro Yamada")
        NewDriver(2, 3, "100", "Taro Yamada")
        NewDriver(2, 3, "200", "Jiro Tanaka")

        ' The second argument matches the name regardless of case, and the same name and number
        ' entered in two events comes back as a single candidate.
        Dim vFound = New CRaceDriver().Sugest("", "yamada", "", "")
        Assert.Single(vFound)
        Assert.False(vFound(0).Hidden)
        ' "team" matches both distinct drivers through their shared team "Team", while the
        ' duplicate Yamada entry is still counted once.
        Assert.Equal(2, New CRaceDriver().Sugest("", "", "", "team").Count)

        vFound(0).HideSuggestCandidate()
        Assert.Empty(New CRaceDriver().Sugest("", "yamada", "", ""))
        ' A hidden candidate leaves the default search; passing False as the last argument lists
        ' it again with Hidden set.
        Dim vShown = New CRaceDriver().Sugest("1", "yamada", "", "", False)
        Assert.True(vShown.Single().Hidden)

        vShown(0).RestoreSuggestCandidate()
        Assert.False(New CRaceDriver().Sugest("", "yamada", "", "").Single().Hidden)
    End Sub
End Class
