''' <summary>
''' The transponder decoder the program reads passings from. This base holds what the event and
''' grouping screens reach through FormMain.mDecoder: the two database objects, the decoder type
''' chosen in the settings and the exception log.
''' </summary>
Public Class CDecoder_Base
    Public Enum RoundCdType As Integer
        rcCP = 0
        rcQF = 1
        rcFinal = 2
    End Enum
    Public Enum RaceModeType As Integer
        Endurance = 1
        LAP = 2
    End Enum

    Public mDB_UI_ReadOnly As CDatabaseRead
    Public mDB_PassData As CDatabaseWrite

    Public Sub New(pDbFileName As String)
        mDB_PassData = New CDatabaseWrite(pDbFileName)
        mDB_UI_ReadOnly = New CDatabaseRead(pDbFileName)
    End Sub

    Public Overridable ReadOnly Property DecoderTypeCode As DecoderType
        Get
            Return CType(My.Settings.decoderType, DecoderType)
        End Get
    End Property

    ''' <summary>
    ''' Appends one line to Exception.log in the working directory; a failure to write is swallowed,
    ''' as callers reach this from their own Catch blocks.
    ''' </summary>
    Public Sub PostExceptionLog(pFunctionName As String, pErrorMsg As String)
        Try
            Dim errorString As String = Now.ToString & " " & pFunctionName & " " & pErrorMsg & vbCrLf
            My.Computer.FileSystem.WriteAllText("Exception.log", errorString, True, System.Text.Encoding.UTF8)
        Catch ex As Exception
            'do nothing
        End Try
    End Sub
End Class

Public Enum DecoderType As Integer
    Mylaps
    MylapsLAN
    ICTag
End Enum
