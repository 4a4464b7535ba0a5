Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelLap23 As Label
    Friend WithEvents LabelName23 As Label
    Friend WithEvents LabelNo23 As Label
    Friend WithEvents LabelRaceTime22 As Label
    Friend WithEvents LabelLap22 As Label
    Friend WithEvents LabelName22 As Label
    Friend WithEvents LabelNo22 As Label
    Friend WithEvents LabelRaceTime21 As Label
    Friend WithEvents LabelLap21 As Label
    Friend WithEvents LabelName21 As Label
    Friend WithEvents LabelNo21 As Label
    Friend WithEvents Label106 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Panel13 As Panel

    Public Class CRunInfo
        Public Property Pos As String
        Public Property Name As String
        Public Property Name_add As String
        Public Property Lap As Integer
        Public Property RaceTime As String
        Public Property FirstLapTime As Double
    End Class

End Class
