''' <summary>
''' Calls StartRace, then checks Race.db exists and the main form's event and read-only database are
''' set.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub LoadCreatesTheSchemaInANewDatabaseFile()
        Dim vMain As Race.FormMain = StartRace()
        Assert.True(IO.File.Exists("Race.db"))
        Assert.NotNull(vMain.mEvent)
        Assert.NotNull(vMain.mDecoder.mDB_UI_ReadOnly)
    End Sub
End Class
