Imports System.Diagnostics
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Web.Script.Serialization
Imports Race

''' <summary>
''' The six print buttons, answered in DialogCopies with the printer "PDF" (CUPS with cups-pdf, set
''' up as the README says), each print read back from the PDF it leaves in ~/PDF; and the heat
''' arrangement JSON files the CP, QF and Final buttons write.
''' </summary>
Public Class PrintScreenTests
    Private Shared ReadOnly PdfDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    ' Digits only: a pair such as "ff" comes back from the PDF as one ligature character.
    Private ReadOnly mName As String = "Test" & New Random().Next(100000, 1000000)

    Public Sub New()
        ' Every test needs a printer named PDF, so a missing one fails at construction.
        Assert.Contains("PDF", PrinterSettings.InstalledPrinters.Cast(Of String))
    End Sub

    ''' <summary>NewEvent's classes grouped as the three grouping buttons do: CP and Final by entry order, QF as CP.</summary>
    Private Function GroupedEvent(pDrivers() As Integer, Optional pHeatSize As Integer = 4) As CEvent
        ' The class sizes are passed on to NewEvent as its ParamArray.
        Dim vEvent As CEvent = NewEvent(pDrivers)
        vEvent.EventName = mName
        ' CP and QF share one heat size. The final sizes stay at NewEvent's ten for Main A and
        ' eight for later mains.
        Exec("UPDATE classes SET cp_heat_max_size = @p0, qf_heat_max_size = @p0", pHeatSize)
        Dim vGrouping As CGrouping = Race.My.MyProject.Forms.FormMain.mGrouping
        vGrouping.SetOrderType(CDecoder_Base.RoundCdType.rcCP, CRaceClass.GridOrder.Input)
        vGrouping.GroupingCP()
        ' Untouched makes the QF heats a copy of the CP heats.
        vGrouping.SetOrderType(CDecoder_Base.RoundCdType.rcQF, CRaceClass.GridOrder.Untouched)
        vGrouping.GroupingQF()
        vGrouping.SetOrderType(CDecoder_Base.RoundCdType.rcFinal, CRaceClass.GridOrder.Input)
        vGrouping.GroupingFinal()
        Return vEvent
    End Function

    ''' <summary>
    ''' Runs a print job, choosing "PDF" and pCopies in DialogCopies, and waits (a minute at most) for
    ''' the new PDF. Returns its pages, each as columns of text lines (words joined by one space); the
    ''' footer line is left out.
    ''' </summary>
    Private Function Printed(pJob As Action, Optional pCopies As Integer = 1) As List(Of List(Of String))
        ' The list of existing files is taken before printing, so any PDF already in the folder is
        ' ignored.
        Directory.CreateDirectory(PdfDir)
        Dim vBefore As String() = Directory.GetFiles(PdfDir, "*.pdf")
        ' Answering fills DialogCopies in order: printer, copies, then OK. Exactly one message is
        ' expected after the print.
        Dim vMessages As List(Of String) = Answering(pJob,
            Sub(f)
                CType(f.Controls.Find("ComboBoxPrinter", True)(0), ComboBox).SelectedItem = "PDF"
                CType(f.Controls.Find("NumericUpDownCopies", True)(0), NumericUpDown).Value = pCopies
                CType(f.Controls.Find("ButtonOK", True)(0), Button).PerformClick()
            End Sub)
        Assert.Equal({"印刷完了"}, vMessages)

        ' Other programs may print at the same time: the PDF is the new, whole one that names this event.
        Dim vText As String = Nothing
        Dim vWait As Stopwatch = Stopwatch.StartNew()
        Do While vText Is Nothing
            ' The wait fails after a minute, with the event name and folder in the failure
            ' message.
            Assert.True(vWait.Elapsed.TotalSeconds < 60, "no new PDF of " & mName & " in " & PdfDir)
            Threading.Thread.Sleep(500)
            For Each vNew As String In Directory.GetFiles(PdfDir, "*.pdf").Except(vBefore)
                ' A PDF still being written does not end with %%EOF yet, so it is skipped until a
                ' later pass.
                If Not File.ReadAllText(vNew).TrimEnd().EndsWith("%%EOF") Then Continue For
                ' pdftotext can fail on a file it cannot read, and then gives Nothing.
                Dim vWords As String = PdfWords(vNew)
                ' The event name is matched as a whole word between the tags of the bbox output.
                If vWords IsNot Nothing AndAlso vWords.Contains(">" & mName & "<") Then vText = vWords
            Next
        Loop

        Dim vPages As New List(Of List(Of String))
        ' The text before the first "<page " is the document header, so Skip(1) drops it.
        For Each vPage As String In vText.Split({"<page "}, StringSplitOptions.RemoveEmptyEntries).Skip(1)
            ' Columns start every 350 hundredths of an inch from the 100 margin; the PDF is in points.
            Dim vWords = Regex.Matches(vPage, "<word xMin=""([\d.]+)"" yMin=""([\d.]+)""[^>]*>(.*?)</word>").Cast(Of Match).
                Select(Function(m) New With {.X = Val(m.Groups(1).Value), .Y = Math.Round(Val(m.Groups(2).Value)), .Text = Net.WebUtility.HtmlDecode(m.Groups(3).Value)}).ToList()
            ' The lowest line on the page, the one with the largest y, is treated as the footer,
            ' and every word on it is dropped.
            Dim vFooter As Double = vWords.Max(Function(w) w.Y)
            Dim vColumns As New List(Of String)
            ' Dividing x in points by 0.72 gives hundredths of an inch, and subtracting 90 rather
            ' than 100 leaves some slack before each column start. A word at 72 pt becomes 100,
            ' and (100 − 90) / 350 floors to column 0; one at 324 pt becomes 450, and 360 / 350
            ' floors to column 1.
            For Each vColumn In vWords.Where(Function(w) w.Y < vFooter).GroupBy(Function(w) CInt(Math.Floor((w.X / 0.72 - 90) / 350))).OrderBy(Function(g) g.Key)
                ' A column with no words is still added as an empty string, so later columns keep
                ' their index.
                Do While vColumns.Count < vColumn.Key
                    vColumns.Add("")
                Loop
                ' Words with the same rounded y form one line, read left to right. Lines are
                ' joined with line feeds from top to bottom.
                vColumns.Add(String.Join(vbLf, vColumn.GroupBy(Function(w) w.Y).OrderBy(Function(g) g.Key).
                                             Select(Function(l) String.Join(" ", l.OrderBy(Function(w) w.X).Select(Function(w) w.Text)))))
            Next
            vPages.Add(vColumns)
        Next
        Return vPages
    End Function

    ''' <summary>pdftotext -bbox of a PDF, or Nothing when it cannot be read.</summary>
    Private Shared Function PdfWords(pFile As String) As String
        ' The trailing - sends the bbox output to standard output, where it is read.
        Dim vInfo As New ProcessStartInfo("pdftotext", "-bbox """ & pFile & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using vProcess As Process = Process.Start(vInfo)
            ' Output is read to the end before WaitForExit, so a full pipe cannot stop the process
            ' from exiting.
            Dim vText As String = vProcess.StandardOutput.ReadToEnd()
            vProcess.WaitForExit()
            ' A nonzero exit code, as on a PDF that is not yet whole, gives Nothing.
            Return If(vProcess.ExitCode = 0, vText, Nothing)
        End Using
    End Function

    Private Shared Function Lines(ParamArray pLines() As IEnumerable(Of String)) As String
        ' Flattens the groups into one text joined by line feeds, the same form Printed gives a
        ' column.
        Return String.Join(vbLf, pLines.SelectMany(Function(l) l))
    End Function

    ''' <summary>heatArr_*.json beside Race.exe, in the event's csv folder.</summary>
    Private Shared Function HeatArrPath(pRound As String) As String
        ' Event 1's files are in the csv\0001 folder.
        Return Path.GetDirectoryName(GetType(FormEvent).Assembly.Location) & "\csv\0001\heatArr_" & pRound & ".json"
    End Function

    ''' <summary>The file's races as "raceNumber|className|heatName|car name id, ...".</summary>
    Private Function HeatArrRaces(pRound As String, pRoundName As String) As String()
        Dim vJson As Dictionary(Of String, Object) = CType(New JavaScriptSerializer().DeserializeObject(File.ReadAllText(HeatArrPath(pRound))), Dictionary(Of String, Object))
        ' The file must carry this event's name, the round's name and the footer text.
        Assert.Equal({mName, pRoundName, "Printed by Race"}, {vJson("eventName"), vJson("roundName"), vJson("footer1")})
        Return CType(vJson("race"), Object()).Cast(Of Dictionary(Of String, Object)).
            Select(Function(r) r("raceNumber").ToString & "|" & r("className").ToString & "|" & r("heatName").ToString & "|" &
                               String.Join(", ", CType(r("drivers"), Object()).Cast(Of Dictionary(Of String, Object)).
                                   Select(Function(d) d("carNumber").ToString & " " & d("name").ToString & " " & d("id").ToString))).ToArray()
    End Function

    ''' <summary>A heat's printed lines: its heading, then "car name tp_no" a driver.</summary>
    Private Shared Function Heat(pHeading As String, pClassId As Integer, ParamArray pDrivers() As Integer) As IEnumerable(Of String)
        ' Cars are numbered from 1 in the order given: Heat("Race 1 Class A Heat 1", 1, 9, 10)
        ' gives the heading, then "1 D9 1009" and "2 D10 1010".
        Return {pHeading}.Concat(pDrivers.Select(Function(d, i) (i + 1).ToString & " D" & d & " " & TpNo(pClassId, d)))
    End Function

    Private Shared Function Range(pFrom As Integer, pTo As Integer) As Integer()
        ' Both ends are included, so Range(1, 10) is 1 to 10.
        Return Enumerable.Range(pFrom, pTo - pFrom + 1).ToArray()
    End Function

    Private Function EventForm() As FormEvent
        Dim vForm As FormEvent = Race.My.MyProject.Forms.FormEvent
        ' Show followed by DoEvents lets the form load before its buttons are clicked.
        vForm.Show()
        Application.DoEvents()
        Return vForm
    End Function

    ''' <summary>The time schedule window, shown; a missing plan is generated from the event (Yes).</summary>
    Private Function ScheduleForm() As FormSchedule
        Dim vForm As FormSchedule = Race.My.MyProject.Forms.FormSchedule
        ' The private Schedule field is read by reflection to tell when the plan exists.
        Dim vSchedule As Reflection.FieldInfo = GetType(FormSchedule).GetField("Schedule", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Answering(Sub()
                      vForm.Show()
                      Dim vWait As Stopwatch = Stopwatch.StartNew()
                      ' The window is pumped until the plan exists or ten seconds pass. The Yes
                      ' given to Answering answers the question about generating the plan.
                      Do While vSchedule.GetValue(vForm) Is Nothing AndAlso vWait.Elapsed.TotalSeconds < 10
                          Application.DoEvents()
                      Loop
                  End Sub, Nothing, DialogResult.Yes)
        Return vForm
    End Function

    Private Shared Function Names(pCount As Integer) As String()
        ' Drivers print by name in ordinal order, so D10 comes before D2: Names(12) gives D1, D10,
        ' D11, D12, D2, and so on.
        Return Enumerable.Range(1, pCount).Select(Function(n) "D" & n).OrderBy(Function(s) s, StringComparer.Ordinal).ToArray()
    End Function

    <Fact>
    Public Sub DriversButtonPrintsEachClassWithItsDriversByNameInTheChosenCopies()
        GroupedEvent({12, 3})
        ' Two copies produce two identical pages.
        Dim vPages = Printed(Sub() Click(EventForm(), "ButtonDriverPrint_Click"), 2)

        Dim vExpected As String = Lines({mName, "Drivers", "Class 1 Class A (12)"}, Names(12).Select(Function(n) n & " " & TpNo(1, CInt(n.Substring(1)))),
                                        {"Class 2 Class B (3)", "D1 2001", "D2 2002", "D3 2003"})
        Assert.Equal(2, vPages.Count)
        Assert.Equal({vExpected}, vPages(0))
        Assert.Equal({vExpected}, vPages(1))
    End Sub

    <Fact>
    Public Sub CPButtonPrintsTheHeatsAndWritesHeatArrCPInRaceOrder()
        ' Twelve drivers in heats of four make three heats and Class B's three make one, numbered
        ' Race 1 to 4 across both classes.
        GroupedEvent({12, 3})
        File.Delete(HeatArrPath("CP"))
        Dim vPages = Printed(Sub() Click(EventForm(), "ButtonCPPrint_Click"))

        ' Entry order puts D9 to D12 in Heat 1 and D1 to D4 in Heat 3.
        Assert.Equal({Lines({mName, "Control Practice Heat Arrangements"}, Heat("Race 1 Class A Heat 1", 1, 9, 10, 11, 12), Heat("Race 2 Class A Heat 2", 1, 5, 6, 7, 8),
                            Heat("Race 3 Class A Heat 3", 1, 1, 2, 3, 4), Heat("Race 4 Class B Heat 1", 2, 1, 2, 3))}, vPages.Single())
        Assert.Equal({"1|Class A|Heat 1|1 D9 1009, 2 D10 1010, 3 D11 1011, 4 D12 1012", "2|Class A|Heat 2|1 D5 1005, 2 D6 1006, 3 D7 1007, 4 D8 1008",
                      "3|Class A|Heat 3|1 D1 1001, 2 D2 1002, 3 D3 1003, 4 D4 1004", "4|Class B|Heat 1|1 D1 2001, 2 D2 2002, 3 D3 2003"},
                     HeatArrRaces("CP", "Controle Practice"))
    End Sub

    <Fact>
    Public Sub QFButtonPrintsTheHeatsAndWritesHeatArrQFInRaceOrder()
        ' Six drivers in heats of four make two heats of three, which the QF round copies.
        GroupedEvent({6, 3})
        File.Delete(HeatArrPath("QF"))
        Dim vPages = Printed(Sub() Click(EventForm(), "ButtonQFPrint_Click"))

        Assert.Equal({Lines({mName, "Qualify Heat Arrangements"}, Heat("Race 1 Class A Heat 1", 1, 4, 5, 6), Heat("Race 2 Class A Heat 2", 1, 1, 2, 3),
                            Heat("Race 3 Class B Heat 1", 2, 1, 2, 3))}, vPages.Single())
        Assert.Equal({"1|Class A|Heat 1|1 D4 1004, 2 D5 1005, 3 D6 1006", "2|Class A|Heat 2|1 D1 1001, 2 D2 1002, 3 D3 1003", "3|Class B|Heat 1|1 D1 2001, 2 D2 2002, 3 D3 2003"},
                     HeatArrRaces("QF", "Qualify"))
    End Sub

    <Fact>
    Public Sub FinalButtonPrintsTheMainsInRunOrderAndWritesHeatArrFinal()
        GroupedEvent({12, 3})
        File.Delete(HeatArrPath("Final"))
        Dim vPages = Printed(Sub() Click(EventForm(), "ButtonRACPrint_Click"))

        ' Twelve drivers give a Main A of ten and a Main B of two. Main B is printed first because
        ' it runs first.
        Assert.Equal({Lines({mName, "Final Heat Arrangements"}, Heat("Class A Main B", 1, 11, 12), Heat("Class A Main A", 1, Range(1, 10)),
                            Heat("Class B Main A", 2, 1, 2, 3))}, vPages.Single())
        Assert.Equal({"1|Class A|Main B|1 D11 1011, 2 D12 1012", "2|Class A|Main A|" & String.Join(", ", Range(1, 10).Select(Function(d) d & " D" & d & " " & TpNo(1, d))),
                      "3|Class B|Main A|1 D1 2001, 2 D2 2002, 3 D3 2003"},
                     HeatArrRaces("Final", "Final"))
    End Sub

    <Fact>
    Public Sub CancelInTheCopiesDialogNeitherPrintsNorWritesTheFile()
        GroupedEvent({3})
        File.Delete(HeatArrPath("CP"))
        ' Closing the copies dialog with Cancel must show no message and write no file.
        Dim vMessages As List(Of String) = Answering(Sub() Click(EventForm(), "ButtonCPPrint_Click"), Sub(f) f.DialogResult = DialogResult.Cancel)

        Assert.Empty(vMessages)
        Assert.False(File.Exists(HeatArrPath("CP")))
    End Sub

    <Fact>
    Public Sub ScheduleButtonPrintsTheGeneratedPlan()
        ' Six drivers make two heats a round. Heats run five minutes with three minutes between,
        ' so each starts eight minutes after the last: 9:00, 9:08, and so on to 9:32.
        GroupedEvent({6})
        Dim vForm As FormSchedule = ScheduleForm()
        Dim vPages = Printed(Sub() Click(vForm, "ButtonPrint_Click"))

        Assert.Equal({Lines({mName, "Time Schedule", "9:00 - 9:05 CP 1 Class A Heat 1", "9:08 - 9:13 CP 1 Class A Heat 2",
                             "9:16 - 9:21 QF 1 Class A Heat 1", "9:24 - 9:29 QF 1 Class A Heat 2", "9:32 - 9:37 Final 1 Class A Main A"})}, vPages.Single())
    End Sub

    <Fact>
    Public Sub SimpleScheduleButtonPrintsOneLineARoundAndEachFinal()
        GroupedEvent({12})
        Dim vForm As FormSchedule = ScheduleForm()
        ' The simple plan gives one line per round. Three CP heats of eight minutes run from 9:00
        ' to 9:24, so QF starts at 9:24 and the finals at 9:48, with Main B first and Main A eight
        ' minutes later.
        Dim vPages = Printed(Sub() Click(vForm, "ButtonPrintSimple_Click"))

        Assert.Equal({Lines({mName, "Time Schedule", "9:00 - CP 1", "9:24 - QF 1", "9:48 - Final 1 Class A Main B", "9:56 - Final 1 Class A Main A"})}, vPages.Single())
    End Sub

    <Fact>
    Public Sub DriverListContinuesALongClassInTheNextColumnThenOnANewPageUnderItsHeadingAgain()
        ' The 120 names are sorted as text. Page 1 has 54 drivers in the first column under the
        ' headings and 55 in the second without them. Page 2 repeats the headings over the last 11
        ' drivers, then prints Class B.
        GroupedEvent({120, 3})
        Dim vPages = Printed(Sub() Click(EventForm(), "ButtonDriverPrint_Click"))

        Dim vDrivers As String() = Names(120).Select(Function(n) n & " " & TpNo(1, CInt(n.Substring(1)))).ToArray()
        Assert.Equal({Lines({mName, "Drivers", "Class 1 Class A (120)"}, vDrivers.Take(54)), Lines(vDrivers.Skip(54).Take(55))}, vPages(0))
        Assert.Equal({Lines({mName, "Drivers", "Class 1 Class A (120)"}, vDrivers.Skip(109), {"Class 2 Class B (3)", "D1 2001", "D2 2002", "D3 2003"})}, vPages(1))
        Assert.Equal(2, vPages.Count)
    End Sub

    <Fact>
    Public Sub DriverListStartsAClassWithNoRoomUnderItsHeadingInTheNextColumn()
        ' Fifty-four drivers fill the first column. Class B's heading then starts the second
        ' column together with its drivers, rather than being left alone under Class A.
        GroupedEvent({54, 3})
        Dim vPages = Printed(Sub() Click(EventForm(), "ButtonDriverPrint_Click"))

        Dim vDrivers As String() = Names(54).Select(Function(n) n & " " & TpNo(1, CInt(n.Substring(1)))).ToArray()
        Assert.Equal({Lines({mName, "Drivers", "Class 1 Class A (54)"}, vDrivers), Lines({"Class 2 Class B (3)", "D1 2001", "D2 2002", "D3 2003"})}, vPages.Single())
    End Sub

    ''' <summary>Nine heats of ten: four fill a column (a fifth would pass its 54 lines), two columns a page.</summary>
    <Theory>
    <InlineData("ButtonCPPrint_Click", "Control Practice Heat Arrangements")>
    <InlineData("ButtonQFPrint_Click", "Qualify Heat Arrangements")>
    Public Sub AHeatThatDoesNotFitMovesWholeToTheNextColumnOrPageAndRaceNumbersRunOn(pButton As String, pTitle As String)
        ' Ninety drivers in heats of ten make nine heats. Heat k holds D(91 − 10k) to D(100 −
        ' 10k), so Heat 1 is D81 to D90 and Heat 9 is D1 to D10.
        GroupedEvent({90}, 10)
        Dim vPages = Printed(Sub() Click(EventForm(), pButton))

        Dim vHeats = Range(1, 9).Select(Function(k) Heat("Race " & k & " Class A Heat " & k, 1, Range(91 - 10 * k, 100 - 10 * k))).ToArray()
        ' Each heat takes eleven lines, so five would need 55. Four heats go in each column and
        ' two columns on a page, so Heat 9 opens page 2, still numbered Race 9.
        Assert.Equal({Lines({mName, pTitle}.Concat(vHeats.Take(4).SelectMany(Function(h) h))), Lines(vHeats.Skip(4).Take(4).SelectMany(Function(h) h))}, vPages(0))
        Assert.Equal({Lines({mName, pTitle}, vHeats(8))}, vPages(1))
        Assert.Equal(2, vPages.Count)
    End Sub

    <Fact>
    Public Sub FinalMainsFollowTheSameFitRuleInRunOrder()
        GroupedEvent({90})
        Dim vPages = Printed(Sub() Click(EventForm(), "ButtonRACPrint_Click"))

        ' Main A holds D1 to D10, Mains B to K eight drivers each from D11; they run from K to A.
        Dim vMains = Range(1, 10).Reverse().Select(Function(m) Heat("Class A Main " & Chr(65 + m), 1, Range(3 + 8 * m, 10 + 8 * m))).ToArray()
        ' Main letter Chr(65 + m) holds drivers 3 + 8m to 10 + 8m, so m = 1 is Main B with D11 to
        ' D18 and m = 10 is Main K with D83 to D90; reversed, Main K comes first. Five mains of
        ' nine lines fill each column, and Main A, at eleven lines, goes to page 2.
        Assert.Equal({Lines({mName, "Final Heat Arrangements"}.Concat(vMains.Take(5).SelectMany(Function(h) h))), Lines(vMains.Skip(5).SelectMany(Function(h) h))}, vPages(0))
        Assert.Equal({Lines({mName, "Final Heat Arrangements"}, Heat("Class A Main A", 1, Range(1, 10)))}, vPages(1))
        Assert.Equal(2, vPages.Count)
    End Sub

    ''' <summary>A saved plan of heats of five minutes from 9:00, with the default changeover of three; returns their start times.</summary>
    Private Function SavedPlan(pNames As String()) As String()
        ' The plan is built on the main form's event and saved, so the schedule window finds a
        ' plan already there.
        Dim vPlan As New CSchedule(Race.My.MyProject.Forms.FormMain.mEvent)
        For Each vName As String In pNames
            ' Names are split on double spaces: "CP 1  Class A  Heat 3" gives round code 0 from
            ' its first word and the heat name "Heat 3".
            vPlan.Rows.Add(New CScheduleRow With {.RowType = CSchedule.RowTypeHeat, .RoundCd = Array.IndexOf({"CP", "QF", "Final"}, vName.Split(" "c)(0)), .RoundNum = 1,
                                                  .ClassID = 1, .HeatName = vName.Split({"  "}, StringSplitOptions.None)(2), .DispName = vName, .DurationMin = 5})
        Next
        ' Only the first row is given a start time.
        vPlan.Rows(0).StartTimeStr = "9:00"
        vPlan.Save()
        ' 540 minutes is 9:00. Each row is expected eight minutes after the one before, five of
        ' running and three of changeover, so row 3 starts at 9:16.
        Return pNames.Select(Function(n, i) CSchedule.FormatTimeMin(540 + 8 * i)).ToArray()
    End Function

    <Fact>
    Public Sub ScheduleFillsFiftyOneLinesAPageCountingTwoForARoundBreak()
        GroupedEvent({1})
        Dim vNames As String() = Range(1, 30).Select(Function(n) "CP 1  Class A  Heat " & n).Concat(Range(1, 30).Select(Function(n) "QF 1  Class A  Heat " & n)).ToArray()
        Dim vStarts As String() = SavedPlan(vNames)
        Dim vForm As FormSchedule = ScheduleForm()
        Dim vPages = Printed(Sub() Click(vForm, "ButtonPrint_Click"))

        ' Each line is the start, the end five minutes later, and the name with single spaces.
        Dim vRows As String() = vNames.Select(Function(n, i) vStarts(i) & " - " & CSchedule.FormatTimeMin(545 + 8 * i) & " " & n.Replace("  ", " ")).ToArray()
        ' Page 1 holds 49 rows, the 30 CP heats and 19 QF heats. The break between the rounds
        ' takes two more lines, making 51.
        Assert.Equal({Lines({mName, "Time Schedule"}, vRows.Take(49))}, vPages(0))
        Assert.Equal({Lines({mName, "Time Schedule"}, vRows.Skip(49))}, vPages(1))
        Assert.Equal(2, vPages.Count)
    End Sub

    <Fact>
    Public Sub SimpleScheduleFillsThirtySevenLinesAPage()
        GroupedEvent({1})
        Dim vNames As String() = Range(1, 5).Select(Function(n) "CP 1  Class A  Heat " & n).Concat(Range(1, 40).Select(Function(n) "Final 1  Class A  Main " & n)).ToArray()
        Dim vStarts As String() = SavedPlan(vNames)
        Dim vForm As FormSchedule = ScheduleForm()
        Dim vPages = Printed(Sub() Click(vForm, "ButtonPrintSimple_Click"))

        ' The five CP heats fold into one line at the first start time, followed by one line for
        ' each final. That is 41 lines in all: 37 on page 1 and 4 on page 2.
        Dim vLines As String() = {vStarts(0) & " - CP 1"}.Concat(vNames.Skip(5).Select(Function(n, i) vStarts(5 + i) & " - " & n.Replace("  ", " "))).ToArray()
        Assert.Equal({Lines({mName, "Time Schedule"}, vLines.Take(37))}, vPages(0))
        Assert.Equal({Lines({mName, "Time Schedule"}, vLines.Skip(37))}, vPages(1))
        Assert.Equal(2, vPages.Count)
    End Sub
End Class
