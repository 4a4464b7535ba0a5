Imports System.Reflection

''' <summary>
''' Runs a screen's job as a user's click would. Modal dialogs and message boxes run their own
''' message loop on the calling thread, so a timer made here answers them while the job waits.
''' </summary>
Public Module UiDriver
    ''' <summary>Calls a form's Private event handler by name, as its control's event would.</summary>
    Public Sub Click(pForm As Object, pHandler As String)
        pForm.GetType().GetMethod(pHandler, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(pForm, {pForm, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs pJob; each message box it shows is answered with pMessageAnswer and its text recorded,
    ''' each other modal window is handed to pAnswer, which fills it and sets its DialogResult.
    ''' A window left open for five seconds is cancelled. Returns the message texts in order.
    ''' </summary>
    Public Function Answering(pJob As Action, Optional pAnswer As Action(Of Form) = Nothing,
                              Optional pMessageAnswer As DialogResult = DialogResult.OK) As List(Of String)
        Dim vMessages As New List(Of String)
        Dim vSeen As New Dictionary(Of Form, Integer)
        Dim vTimer As New Timer With {.Interval = 50}
        AddHandler vTimer.Tick,
            Sub()
                For Each vForm As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not vForm.Modal Then Continue For
                    Dim vText As FieldInfo = vForm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If vText IsNot Nothing Then
                        vMessages.Add(CStr(vText.GetValue(vForm)))
                        vForm.DialogResult = pMessageAnswer
                    ElseIf vSeen.ContainsKey(vForm) Then
                        vSeen(vForm) += 1
                        If vSeen(vForm) > 100 Then vForm.DialogResult = DialogResult.Cancel
                    Else
                        vSeen(vForm) = 0
                        If pAnswer IsNot Nothing Then pAnswer(vForm)
                    End If
                Next
            End Sub
        vTimer.Start()
        Try
            pJob()
        Finally
            vTimer.Dispose()
        End Try
        Return vMessages
    End Function

    ''' <summary>FormEvent's default instance, shown as FormMain's button shows it, on a new database.</summary>
    Public Function OpenEventForm() As Race.FormEvent
        StartRace()
        Dim vForm As Race.FormEvent = Race.My.MyProject.Forms.FormEvent
        vForm.Show()
        Application.DoEvents()
        Return vForm
    End Function
End Module
