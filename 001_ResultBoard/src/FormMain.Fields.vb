' Declares the form's state: a list of CRunInfo rows, a spare CRunInfo, a file name with its
' last-update date, a race start time and length, and the CRunInfo row type.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Dim RunInfos As List(Of CRunInfo)
    Dim dummyRunInfo As CRunInfo

    Dim fileLastUpdate As Date
    Dim fileName As String
    Dim RaceStartTime As Date
    Dim RaceLength As Integer

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Public Class CRunInfo
        Public Property Pos As String
        Public Property Name As String
        Public Property Team As String
        Public Property Lap As Integer
        ''' <summary>
        ''' RaceTime is a String, unlike the numeric Lap and FirstLapTime.
        ''' </summary>
        Public Property RaceTime As String
        Public Property FirstLapTime As Double
    End Class

End Class
