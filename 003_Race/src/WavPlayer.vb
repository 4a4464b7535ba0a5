' Plays wave files synchronously, blocking the caller until playback ends. Files that WavUtil
' parses as PCM are normalized and played from memory. Other files go to SoundPlayer by path.
Imports System.IO
Imports System.Media

Public Module WavPlayer

    Public Sub PlayBytesSync(pWavBytes As Byte())
        Using lMemory As New MemoryStream(pWavBytes, False),
              lSoundPlayer As New SoundPlayer(lMemory)
            lSoundPlayer.Load()
            lSoundPlayer.PlaySync()
        End Using
    End Sub

    Public Sub PlayFileSync(pFileName As String)
        ' A missing file is skipped silently, with no sound and no error.
        If File.Exists(pFileName) = False Then Exit Sub
        Dim Info As WavUtil.WavInfo = WavUtil.Parse(File.ReadAllBytes(pFileName))
        If Info Is Nothing OrElse Info.IsPcm = False Then
            ' 정보 파싱 실패 → 기존 방식으로 시도
            Using lSoundPlayer As New SoundPlayer
                lSoundPlayer.SoundLocation = pFileName
                lSoundPlayer.Load()
                lSoundPlayer.PlaySync()
            End Using
            Exit Sub
        End If
        PlayBytesSync(WavUtil.Normalize(Info))
    End Sub
End Module
