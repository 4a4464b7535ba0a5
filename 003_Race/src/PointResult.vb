Public Class PointResult
    Public EventID As Integer
    Public ClassID As Integer
    Public RoundCd As Integer
    Public TpN As String
    Public Point(10) As Integer
    Public Laps(10) As Integer
    Public RaceTime(10) As Integer
    Public ValidPoint(10) As Integer
    Public TotalPoint(10) As Integer
    Public BestRound(10) As Integer
    Public BestLaps(10) As Integer
    Public BestRaceTime(10) As Integer
End Class
