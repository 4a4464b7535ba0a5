Imports Race

Public Class ResultTests
    Private mMain As FormMain
    ''' <summary>
    ''' Maps each driver name to the ID that Write gave it; RankedNames maps result row ids back
    ''' through it.
    ''' </summary>
    Private mIds As New Dictionary(Of String, Integer)

    ''' <summary>Event 1, class 1, drivers A to D with transponders 1 to 4.</summary>
    Private Sub StartWithDrivers()
        mMain = StartRace()
        For Each vName In {"A", "B", "C", "D"}
            ' Asc("A") is 65, so drivers A to D get transponders "1" to "4"; a run on "9" matches
            ' no driver.
            Dim vDriver As New CRaceDriver With {.EventID = 1, .ClassID = 1, .TpNo = CStr(Asc(vName) - 64), .DriverName = vName, .DriverTeam = "T" & vName}
            vDriver.Write()
            mIds(vName) = vDriver.ID
        Next
    End Sub

    ''' <summary>A run as the race-running part stores it: times in milliseconds, time_adjust in seconds.</summary>
    Private Shared Sub AddRun(pRoundCd As Integer, pRoundNum As Integer, pHeat As String, pTpNo As String, pLaps As Integer, pTime As Integer,
                              pBestLap As Object, Optional pCont2 As Object = Nothing, Optional pLapAdjust As Integer = 0, Optional pTimeAdjust As Integer = 0,
                              Optional pCont3 As Object = Nothing)
        ' A best lap passed as Nothing is stored as NULL through DBNull.Value, which is how a run
        ' without a best lap is written.
        Exec("INSERT INTO sessions (event_id, class_id, round_cd, round_num, heat, tp_no, laps, lap_adjust, session_time, time_adjust, " &
             "best_lap, cont2_best_lap, cont3_best_lap) VALUES (1, 1, @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10)",
             pRoundCd, pRoundNum, pHeat, pTpNo, pLaps, pLapAdjust, pTime, pTimeAdjust, If(pBestLap, DBNull.Value), If(pCont2, DBNull.Value), If(pCont3, DBNull.Value))
    End Sub

    Private Function Column(pTable As DataTable, pName As String) As List(Of String)
        Return pTable.Rows.Cast(Of DataRow).Select(Function(r) r(pName).ToString).ToList()
    End Function

    Private Function RankedNames() As List(Of String)
        Dim vTable = mMain.mResult.DataTableResultTotalPoint
        ' First throws when a row's id belongs to none of the four drivers, so a stray row fails
        ' the test.
        Return vTable.Rows.Cast(Of DataRow).Select(Function(r) mIds.First(Function(p) p.Value = CInt(r("id"))).Key).ToList()
    End Function

    <Fact>
    Public Sub BestLapPointsTieWithTheWinnerAndRankTiedTotalsByTheBetterRun()
        StartWithDrivers()
        ' Traced with 155, 153, 152 and 151 for places one to four: round 1 ties A and B on 31000
        ' at 155 each, C is third on 152 and D, with no laps, scores 0; round 2 gives C 155, A
        ' 153, B 152, D 151.
        AddRun(1, 1, "Heat 1", "1", 10, 300000, 31000)
        AddRun(1, 1, "Heat 1", "2", 10, 300000, 31000)
        AddRun(1, 1, "Heat 2", "3", 10, 300000, 32000)
        AddRun(1, 1, "Heat 2", "9", 10, 300000, 32500)
        AddRun(1, 1, "Heat 2", "4", 0, 0, Nothing)
        AddRun(1, 2, "Heat 1", "3", 10, 300000, 30000)
        AddRun(1, 2, "Heat 1", "1", 10, 300000, 30500)
        AddRun(1, 2, "Heat 2", "2", 10, 300000, 33000)
        AddRun(1, 2, "Heat 2", "4", 10, 300000, 34000)

        With mMain.mResult
            .PointDeleteResult(1, 1, 1)
            .PointSummaryResultBL(1, 1, 1, 2, 2)
            .SelectResultPointBL(1, 1, 1, 2)
        End With

        Dim vTable = mMain.mResult.DataTableResultTotalPoint
        ' Totals are A 308, C 307, B 307, D 151; C and B tie, and C goes first on its 30000 best
        ' lap against B's 31000.
        Assert.Equal({"A", "C", "B", "D"}, RankedNames())
        Assert.Equal({"1", "2", "3", "4"}, Column(vTable, "Pos"))
        Assert.Equal({"155", "152", "155", "0"}, Column(vTable, "Point1"))
        Assert.Equal({"308", "307", "307", "151"}, Column(vTable, "Total2"))
        Assert.Equal({"2", "2", "1", "2"}, Column(vTable, "Rnd"))
        Assert.Equal("00:00:30.000", vTable.Rows(1)("BestTime"))
    End Sub

    <Fact>
    Public Sub ThreeTiedRowsAfterTheWinnerShareTheSecondPlacePoints()
        StartWithDrivers()
        ' The three rows on 31000 all take second place's 153, not 153, 152 and 151.
        AddRun(1, 1, "Heat 1", "1", 1, 0, 30000)
        AddRun(1, 1, "Heat 1", "2", 1, 0, 31000)
        AddRun(1, 1, "Heat 1", "3", 1, 0, 31000)
        AddRun(1, 1, "Heat 1", "4", 1, 0, 31000)

        mMain.mResult.PointSummaryResultBL(1, 1, 1, 1, 1)
        mMain.mResult.SelectResultPointBL(1, 1, 1, 1)

        Assert.Equal({"155", "153", "153", "153"}, Column(mMain.mResult.DataTableResultTotalPoint, "Point1"))
    End Sub

    <Fact>
    Public Sub GLapPointsAreScoredOnTheGLapColumn()
        StartWithDrivers()
        ' The eighth argument is cont2_best_lap: A has the better best lap but B the better G lap,
        ' 60000 against 61000, so B ranks first.
        AddRun(1, 1, "Heat 1", "1", 10, 300000, 30000, 61000)
        AddRun(1, 1, "Heat 1", "2", 10, 300000, 31000, 60000)

        mMain.mResult.PointSummaryResultGCup(1, 1, 1, 1, 1)
        mMain.mResult.SelectResultPointGCup(1, 1, 1, 1)

        Assert.Equal({"B", "A", "C", "D"}, RankedNames())
    End Sub

    <Fact>
    Public Sub LapAndTimePointsUseTheAdjustedLapsAndTime()
        StartWithDrivers()
        AddRun(1, 1, "Heat 1", "1", 10, 300000, 30000)
        ' B's 10 laps less lap_adjust 1 count as 9; C's 290000 ms plus 20 s of time_adjust is
        ' 310000 ms, the 00:05:10.000 checked below, so B beats C on equal laps.
        AddRun(1, 1, "Heat 1", "2", 10, 299000, 30000, pLapAdjust:=-1)
        AddRun(1, 1, "Heat 1", "3", 9, 290000, 30000, pTimeAdjust:=20)

        mMain.mResult.PointSummaryResultPointLapAndTime(1, 1, 1, 1, 1)
        mMain.mResult.SelectResultPointLapAndTime(1, 1, 1, 1)

        Dim vTable = mMain.mResult.DataTableResultTotalPoint
        Assert.Equal({"A", "B", "C", "D"}, RankedNames())
        Assert.Equal({"155", "153", "152", "0"}, Column(vTable, "Point1"))
        Assert.Equal({"10", "9", "9", "0"}, Column(vTable, "Laps"))
        Assert.Equal("00:05:10.000", vTable.Rows(2)("BestTime"))
    End Sub

    <Fact>
    Public Sub DeletingAPointSummaryLeavesTheOtherRoundCodes()
        StartWithDrivers()
        ' Round codes 0 and 1 each get a summary, so deleting code 1 can be checked against code
        ' 0, which keeps a row for all four drivers.
        AddRun(0, 1, "Heat 1", "1", 1, 0, 30000)
        AddRun(1, 1, "Heat 1", "1", 1, 0, 30000)
        mMain.mResult.PointSummaryResultBL(1, 1, 0, 1, 1)
        mMain.mResult.PointSummaryResultBL(1, 1, 1, 1, 1)

        mMain.mResult.PointDeleteResult(1, 1, 1)

        mMain.mResult.SelectResultPointBL(1, 1, 1, 1)
        Assert.Empty(mMain.mResult.DataTableResultTotalPoint.Rows)
        mMain.mResult.SelectResultPointBL(1, 1, 0, 1)
        Assert.Equal(4, mMain.mResult.DataTableResultTotalPoint.Rows.Count)
    End Sub

    <Fact>
    Public Sub AFinalRoundIsPlacedWithinEachHeat()
        StartWithDrivers()
        ' In Main A both do 12 laps and B's 299000 beats A's 300000; in Main B, D's 11 laps beat
        ' C's 10.
        AddRun(2, 1, "Main B", "3", 10, 300000, 30500)
        AddRun(2, 1, "Main A", "1", 12, 300000, 29000)
        AddRun(2, 1, "Main B", "4", 11, 301000, 30000)
        AddRun(2, 1, "Main A", "2", 12, 299000, 29500)

        mMain.mResult.SummaryResultByRound(1, 1, 2, 1, CRaceClass.RaceType.LapAndTime)

        Dim vTable = mMain.mResult.DataTableResult
        Assert.Equal({"A1", "A2", "B1", "B2"}, Column(vTable, "Pos"))
        Assert.Equal({"B", "A", "D", "C"}, Column(vTable, "Name"))
        Assert.Equal("04:59.000", vTable.Rows(0)("Race Time"))
        ' DiffB is each best lap less the first row's, in seconds: A 29000 - 29500 = -0.500, D
        ' gives 0.500, C 1.000.
        Assert.Equal({"", "-0.500", "0.500", "1.000"}, Column(vTable, "DiffB"))
    End Sub

    <Fact>
    Public Sub ARoundIsPlacedOverAllHeatsByItsRaceType()
        StartWithDrivers()
        AddRun(1, 1, "Heat 1", "1", 10, 300000, 31000)
        AddRun(1, 1, "Heat 2", "2", 10, 300000, 30000)
        AddRun(1, 1, "Heat 2", "3", 10, 300000, Nothing)

        mMain.mResult.SummaryResultByRound(1, 1, 1, 1, CRaceClass.RaceType.BestLap)

        Dim vTable = mMain.mResult.DataTableResult
        Assert.Equal({"1", "2", "3"}, Column(vTable, "Pos"))
        Assert.Equal({"B", "A", "C"}, Column(vTable, "Name"))
        Assert.Equal({"", "1.000", ""}, Column(vTable, "DiffB"))
    End Sub

    <Fact>
    Public Sub TheRoundTotalTakesEachDriversBestRunAndItsRound()
        StartWithDrivers()
        ' pCont3 is what CBest3Lap ranks on, so B's 95000 beats A's best of 96500, from round 2.
        AddRun(1, 1, "Heat 1", "1", 10, 300000, 31000, pCont3:=97000)
        AddRun(1, 2, "Heat 1", "1", 11, 305000, 30500, pCont3:=96500)
        AddRun(1, 1, "Heat 1", "2", 10, 290000, 31500, pCont3:=95000)

        mMain.mResult.SummaryResultByRoundTotal(1, 1, 1, CRaceClass.RaceType.CBest3Lap)

        Dim vTable = mMain.mResult.DataTableResultTotal
        Assert.Equal({"B", "A"}, Column(vTable, "Name"))
        Assert.Equal({"1", "2"}, Column(vTable, "Pos"))
        Assert.Equal({"1", "2"}, Column(vTable, "RC"))
        Assert.Equal({"1", "2"}, Column(vTable, "RB"))
        Assert.Equal({"10", "11"}, Column(vTable, "Laps"))
        Assert.Equal({"1", "2"}, Column(vTable, "RT"))
        ' DiffC is 96500 - 95000 = 1.500 and DiffB A's 30500 less B's 31500 = -1.000; A's Laps of
        ' 11 come from its round 2 run.
        Assert.Equal({"", "1.500"}, Column(vTable, "DiffC"))
        Assert.Equal({"", "-1.000"}, Column(vTable, "DiffB"))
    End Sub
End Class
