' Queues car-number strings and plays one start-call wave per entry on a background thread,
' pausing a configured gap between calls. Callers fill the queue with SetSoundQ, then call
' PlayStartOrderSound. PlayLeftCount reports how many entries still wait. Failures are appended to
' Exception.log instead of being raised.
Imports System.Collections.Concurrent
Public Class CStartSound

    Dim SoundQ As New ConcurrentQueue(Of String)
    Dim Lang As String
    ''' <summary>
    ''' Only the worker thread writes this, and it resets it to 0 when it finishes or fails.
    ''' </summary>
    Public PlayLeftCount As Integer = 0

    Private Sub PostSoundLog(pFunctionName As String, pErrorMsg As String)
        Try
            My.Computer.FileSystem.WriteAllText("Exception.log", Now().ToString & " " & pFunctionName & " " & pErrorMsg & vbCrLf, True, System.Text.Encoding.UTF8)
        Catch ex As Exception

        End Try
    End Sub
    Public Sub PlayStartOrderSound()
        Try
            Dim Td As New Threading.Thread(AddressOf PlayStartOrderSoundT) With {
            .IsBackground = True
            }
            Td.Start()
        Catch ex As Exception
            PostSoundLog("CStartSound.PlayStartOrderSound", ex.Message)
        End Try

    End Sub
    Public Sub ClearSoundQ()
        Dim ItemX As String = Nothing
        ' The empty loop body discards entries until TryDequeue finds the queue empty.
        Do
        Loop While SoundQ.TryDequeue(ItemX)
    End Sub
    Public Sub SetSoundQ(pSoundString As String)
        SoundQ.Enqueue(pSoundString)
    End Sub
    Private Sub PlayStartOrderSoundT()
        Try
            PlayLeftCount = SoundQ.Count
            Dim lCarNo As String = Nothing
            Do While SoundQ.TryDequeue(lCarNo)
                Try
                    ' The per-entry Try keeps one bad file from stopping the remaining calls.
                    PlayStartCall(lCarNo)
                Catch ex As Exception
                    PostSoundLog("CStartSound.PlayStartCall", ex.Message)
                End Try
                PlayLeftCount = SoundQ.Count
                ' For example, a gap of 1.5 gives a 1500 ms sleep, which also runs after the last
                ' call.
                Threading.Thread.Sleep(CInt(My.Settings.startCallGap * 1000)) '다음출주콜과의 시간 간격
            Loop
        Catch ex As Exception
            PostSoundLog("CStartSound.PlayStartOrderSoundT", ex.Message)
        Finally
            PlayLeftCount = 0
        End Try

    End Sub
    Private Sub PlayStartCall(pCarNo As String)

        Lang = My.Settings.timeReadLang.ToString

        ' For car "3", this plays wave\<Lang>\3s.wav under the startup folder.
        WavPlayer.PlayFileSync(Application.StartupPath & "\wave\" & Lang & "\" & pCarNo & "s.wav")

    End Sub

End Class
