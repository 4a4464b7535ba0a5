Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts Race's objects the way FormMain's Load does, on a new database file in a new working
''' folder, so each test begins with an empty database.
''' </summary>
Public Module RaceFixture
    Public Function StartRace() As Race.FormMain
        For Each vOpen As Form In Application.OpenForms.Cast(Of Form).ToList()
            vOpen.Close()
        Next
        Dim vDir As String = Path.Combine(Path.GetTempPath(), "RaceTests_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(vDir)
        Environment.CurrentDirectory = vDir
        Dim vMain As Race.FormMain = Race.My.MyProject.Forms.FormMain
        GetType(Race.FormMain).GetMethod("FormMain_Load", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(vMain, {vMain, EventArgs.Empty})
        Return vMain
    End Function
End Module
