''' <summary>
''' One driver's point summary of a round code (CResult). Point, Laps, RaceTime and ValidPoint are
''' indexed by round number from 1; TotalPoint, BestRound, BestLaps and BestRaceTime by rank of
''' the counting rounds from 1. The arrays hold the most rounds an event can have (QF: 10).
''' </summary>
Public Class PointResult
    Public Const MaxRound As Integer = 10
    Public EventID As Integer
    Public ClassID As Integer
    Public RoundCd As Integer
    Public TpN As String
    Public Point(MaxRound) As Integer
    Public Laps(MaxRound) As Integer
    Public RaceTime(MaxRound) As Integer
    Public ValidPoint(MaxRound) As Integer
    Public TotalPoint(MaxRound) As Integer
    Public BestRound(MaxRound) As Integer
    Public BestLaps(MaxRound) As Integer
    Public BestRaceTime(MaxRound) As Integer
End Class
