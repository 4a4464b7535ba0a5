Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Windows.Forms
Imports Race

''' <summary>
''' Each test builds a dialog or form in code, sets its controls directly, presses its buttons with
''' PerformClick and checks the controls and the objects the dialog wrote back to.
''' </summary>
Public Class DialogTests

    ''' <summary>
    ''' Adds one card through the form's own AddDriver and hands back that card, found in Panel1 by
    ''' its ID.
    ''' </summary>
    Private Shared Function AddHeatEditDriver(pForm As FormHeatEdit, pId As Integer, pHeat As String, pCarNo As Integer) As UserControlDriver
        ' AddDriver is not public, so reflection calls it; the heat goes in as its name text, such
        ' as "Heat 3", and the third argument is "10" followed by the ID.
        GetType(FormHeatEdit).GetMethod("AddDriver", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pForm, {pId, "Driver " & pId, "10" & pId, pHeat, pCarNo})
        ' First throws when no card with that ID appeared, so a failed add stops the test here.
        Return pForm.Panel1.Controls.OfType(Of UserControlDriver).First(Function(x) x.ID = pId)
    End Function

    ''' <summary>Closes the first modal window other than pOwner that opens (a message box) and gives its text.</summary>
    Private Shared Function CloseNextMessage(pOwner As Form) As Func(Of String)
        ' Filled inside the timer's handler and read through the returned function once the click
        ' that raised the message has returned.
        Dim vText As String = Nothing
        ' A Windows Forms timer ticks on the UI thread, so it still fires every 200 ms while a
        ' modal message box runs its own loop inside PerformClick.
        Dim vTimer As New Timer With {.Interval = 200}
        AddHandler vTimer.Tick, Sub()
                                    ' ToList takes a copy first, since closing a form changes
                                    ' Application.OpenForms while it is being walked.
                                    For Each vForm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If vForm IsNot pOwner AndAlso vForm.Modal Then
                                            ' The text comes from a non-public field named
                                            ' msgbox_text; with ?. a modal form without that field
                                            ' leaves vText as Nothing instead of throwing.
                                            vText = CStr(vForm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(vForm))
                                            vTimer.Stop()
                                            vForm.Close()
                                        End If
                                    Next
                                End Sub
        vTimer.Start()
        ' Returned as a function, not a string, because the message only closes during the later
        ' click, after this call has returned.
        Return Function() vText
    End Function

    <Fact>
    Public Sub HeatEditCardDroppedWhileScrolledTakesTheSlotUnderItAndTheFormTidiesUp()
        Using vForm As New FormHeatEdit
            ' Shown loads the class's drivers from the database; this test places its own.
            GetType(Form).GetEvent("Shown").RemoveEventHandler(vForm, [Delegate].CreateDelegate(GetType(EventHandler), vForm, "FormHeatEdit_Shown"))
            ' Show comes only after the Shown handler is detached, since showing is what raises
            ' Shown.
            vForm.Show()
            Dim vA = AddHeatEditDriver(vForm, 1, "Heat 1", 1)
            Dim vB = AddHeatEditDriver(vForm, 2, "Heat 1", 2)
            Dim vD = AddHeatEditDriver(vForm, 3, "Heat 3", 1)
            ' Heats 2 and 4 to 8 each get one more driver, so eight heat columns make the panel
            ' wider than it shows and leave room to scroll by two columns.
            For i As Integer = 2 To 8
                If i <> 3 Then AddHeatEditDriver(vForm, 10 + i, "Heat " & i, 1)
            Next
            ' Scrolled two heats to the right: the first visible column is heat 3.
            vForm.Panel1.AutoScrollPosition = New Point(2 * UserControlDriver.PitchX, 0)
            ' A positive scroll set on the panel reads back negated through AutoScrollPos, as
            ' Windows Forms scroll positions do: -330 for two columns 165 wide.
            Assert.Equal(-2 * UserControlDriver.PitchX, vForm.AutoScrollPos.X)
            ' Heat 3 lies at 3 + 2 × 165 − 330 = 3, so the card placed before scrolling followed
            ' the scroll to the panel's left edge.
            Assert.Equal(New Point(UserControlDriver.CardMargin, UserControlDriver.CardMargin), vD.Location)

            ' Let go a little off the slot of the first visible column, second row.
            vA.DropAt(New Point(UserControlDriver.CardMargin + 20, UserControlDriver.CardMargin + UserControlDriver.PitchY - 8))

            ' Dropped at (23, 19) with scroll −330: heat = Floor((23 + 330 − 3 + 82.5) / 165) + 1
            ' = 3 and car = Floor((19 − 3 + 12) / 24) + 1 = 2.
            Assert.Equal({3, 2}, {vA.Heat, vA.CarNo})
            ' vD already held car 1 of heat 3, and a drop onto car 2 leaves it where it was.
            Assert.Equal({3, 1}, {vD.Heat, vD.CarNo})
            ' With vA gone from heat 1, tidying moves vB up from car 2 to car 1.
            Assert.Equal({1, 1}, {vB.Heat, vB.CarNo})
            ' MovedFlg, set by DropAt, is cleared again by the form's tidy-up.
            Assert.False(vA.MovedFlg)
            ' The card snaps to its slot at (3, 3 + 24) = (3, 27), not to where it was let go.
            Assert.Equal(New Point(UserControlDriver.CardMargin, UserControlDriver.CardMargin + UserControlDriver.PitchY), vA.Location)
            ' Tidying up leaves the scroll position as it was.
            Assert.Equal(-2 * UserControlDriver.PitchX, vForm.AutoScrollPos.X)
        End Using
    End Sub

    <Fact>
    Public Sub ClassOrderCardDroppedOnTheTopRowRunsFirst()
        Using vDialog As New DialogClassOrder
            Dim vClasses As New List(Of CRaceClass)
            For i As Integer = 1 To 3
                vClasses.Add(New CRaceClass With {.ID = i * 10, .ClassName = "Class " & i})
            Next
            vDialog.SetClasses(vClasses)
            Dim vCards = vDialog.Panel1.Controls.OfType(Of UserControlClassOrder).ToList()
            Dim vLast = vCards.First(Function(x) x.ID = 30)
            ' Class 3, last in the list, takes row 3: Top = 4 + 2 × 28 = 60 with no scroll.
            Assert.Equal(UserControlClassOrder.CardMargin + 2 * UserControlClassOrder.PitchY, vLast.Top)

            ' Let go 10 pixels above the top row: Floor((−6 − 4 + 14) / 28) + 1 = 1, the first
            ' row.
            vLast.DropAt(New Point(UserControlClassOrder.CardMargin, UserControlClassOrder.CardMargin - 10))

            ' The dropped class runs first and the other two keep their order behind it.
            Assert.Equal({30, 10, 20}, vDialog.GetOrderedClassIds())
            Assert.Equal(UserControlClassOrder.CardMargin, vLast.Top)
            ' Class 20 is pushed from row 2 to row 3, Top 60.
            Assert.Equal(UserControlClassOrder.CardMargin + 2 * UserControlClassOrder.PitchY, vCards.First(Function(x) x.ID = 20).Top)
        End Using
    End Sub

    <Fact>
    Public Sub FinalOrderShowsColumnsInTurnAndGivesBackTheArrangedOrder()
        ' Builds one run item; ClassID is given the column number as well.
        Dim vItem = Function(pClass As String, pHeat As String, pCol As Integer, pRow As Integer) New CRunSeqItem With {.ClassID = pCol, .ClassName = pClass, .HeatName = pHeat, .Col = pCol, .Row = pRow}
        Using vDialog As New DialogFinalOrder
            vDialog.Show()
            ' Two Stock heats sit in column 0 (Main B on row 0, Main A on row 1) and GT Main A in
            ' column 1, row 0.
            vDialog.SetItems(New List(Of CRunSeqItem) From {vItem("GT", "Main A", 1, 0), vItem("Stock", "Main A", 0, 1), vItem("Stock", "Main B", 0, 0)})
            ' The list runs column by column and each column by row, with three spaces between
            ' class and heat.
            Assert.Equal({"Stock   Main B", "Stock   Main A", "GT   Main A"}, vDialog.ListBoxFinal.Items.Cast(Of String))

            vDialog.ListBoxFinal.SelectedIndex = 2
            vDialog.ButtonUp.PerformClick()
            vDialog.ButtonUp.PerformClick()
            ' The third press finds GT already at the top; the layout below shows it stays there.
            vDialog.ButtonUp.PerformClick()
            vDialog.ListBoxFinal.SelectedIndex = 1
            ' Moving Stock Main B below Stock Main A gives GT, Stock Main A, Stock Main B.
            vDialog.ButtonDown.PerformClick()

            Dim vLayout = vDialog.GetLayout()
            Assert.Equal({"GT Main A", "Stock Main A", "Stock Main B"}, vLayout.Select(Function(x) x.ClassName & " " & x.HeatName))
            Assert.Equal({0, 1, 2}, vLayout.Select(Function(x) x.Row))
            ' GetLayout puts every item in column 0 and numbers the rows from 0 in list order.
            Assert.All(vLayout, Sub(x) Assert.Equal(0, x.Col))
            ' Shown again, the saved layout keeps its order.
            vDialog.SetItems(vLayout)
            Assert.Equal({"GT   Main A", "Stock   Main A", "Stock   Main B"}, vDialog.ListBoxFinal.Items.Cast(Of String))
            vDialog.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CopiesDialogListsTheInstalledPrintersWithTheDefaultChosen()
        Using vDialog As New DialogCopies
            vDialog.Show()
            ' The combo holds the printers in the order PrinterSettings.InstalledPrinters gives
            ' them, so the expected list depends on the machine running the test.
            Assert.Equal(PrinterSettings.InstalledPrinters.Cast(Of String), vDialog.ComboBoxPrinter.Items.Cast(Of String))
            ' A new PrinterSettings names the system's default printer, the one the dialog is
            ' expected to choose.
            Assert.Equal(New PrinterSettings().PrinterName, vDialog.GetPrinterName())
            ' Copies start at 1.
            Assert.Equal(1, vDialog.GetCopies())
            vDialog.Close()
        End Using
    End Sub

    <Fact>
    Public Sub EventClassDialogWritesEverySettingBackOnOkAndShowsModeLessOne()
        Dim vClass As New CRaceClass With {
            .ClassName = "Stock", .CPRaceMode = CDecoder_Base.RaceModeType.LAP, .CPRaceTime = 6, .CPRaceType = CRaceClass.RaceType.BestLap,
            .CPStartType = CRaceClass.StartType.Flag, .CPHeatMaxSize = 7, .CPGridOrder = CRaceClass.GridOrder.Random, .CPPointNumber = 2,
            .QFRaceMode = CDecoder_Base.RaceModeType.Endurance, .QFRaceTime = 8, .QFRaceType = CRaceClass.RaceType.GLap, .QFStartType = CRaceClass.StartType.Stagger,
            .QFHeatMaxSize = 9, .QFGridOrder = CRaceClass.GridOrder.CBest3Lap, .QFPointNumber = 3, .FinalRaceMode = CDecoder_Base.RaceModeType.LAP,
            .FinalRaceTime = 11, .FinalRaceTimeA = 12, .FinalRaceType = CRaceClass.RaceType.CBest3Lap, .FinalStartType = CRaceClass.StartType.Stagger,
            .FinalHeatMaxSize = 13, .FinalHeatMaxSizeA = 14, .FinalGridOrder = CRaceClass.GridOrder.PointGLap, .FinalPointNumber = 4}
        ' Every public field of CRaceClass as name=value text, taken before the dialog sees
        ' vClass, so the later comparison catches any field that OK alters.
        Dim vBefore As String = String.Join(",", GetType(CRaceClass).GetFields().Select(Function(f) f.Name & "=" & CStr(f.GetValue(vClass))))
        Using vDialog As New DialogEventClass
            vDialog.Show()
            vDialog.InitInfo(vClass)
            Assert.Equal("LAP", vDialog.ComboBoxCPRaceMode.Text)
            ' The combo text is not always the enum name: Endurance shows as Min.
            Assert.Equal("Min", vDialog.ComboBoxQFRaceMode.Text)
            Assert.Equal("PointGLap", vDialog.ComboBoxFinalGridOrder.Text)
            vDialog.ButtonOK.PerformClick()
            Assert.Equal(DialogResult.OK, vDialog.DialogResult)
            ' Opened and confirmed without edits, the dialog writes each field back unchanged.
            Assert.Equal(vBefore, String.Join(",", GetType(CRaceClass).GetFields().Select(Function(f) f.Name & "=" & CStr(f.GetValue(vClass)))))

            vDialog.InitInfo(vClass)
            ' Index 1 of the QF mode list stands for LAP, as the assertion below shows.
            vDialog.ComboBoxQFRaceMode.SelectedIndex = 1
            vDialog.NumericUpDownFinalHeatMaxSizeA.Value = 6
            vDialog.ButtonOK.PerformClick()
            Assert.Equal(CDecoder_Base.RaceModeType.LAP, vClass.QFRaceMode)
            ' Only the A size of the final heats changes; FinalHeatMaxSize keeps 13.
            Assert.Equal({6, 13}, {vClass.FinalHeatMaxSizeA, vClass.FinalHeatMaxSize})
            vDialog.Close()
        End Using
    End Sub

    <Fact>
    Public Sub EventDialogWritesBackOnOkOnlyWithTheCountOffsetsOfTheEventTab()
        Dim vEvent As New CEvent With {.EventName = "Cup", .Firstdate = New Date(2025, 5, 4), .EventDates = 3, .CPRaceCount = 0, .QFRaceCount = 10, .FinalRaceCount = 3}
        Using vDialog As New DialogEvent
            vDialog.Show()
            vDialog.InitInfo(vEvent)
            ' The day count shows with a unit, the race counts as bare numbers, 0 included.
            Assert.Equal({"3 Days", "0", "10", "3"}, {vDialog.ComboBoxEventDates.Text, vDialog.ComboBoxCPRaceCount.Text, vDialog.ComboBoxQFRaceCount.Text, vDialog.ComboBoxFinalRaceCount.Text})
            vDialog.TextBoxEventName.Text = "Not kept"
            ' Cancel discards the edited name.
            vDialog.ButtonCancel.PerformClick()
            Assert.Equal("Cup", vEvent.EventName)

            vDialog.InitInfo(vEvent)
            vDialog.TextBoxEventName.Text = "Summer Cup"
            vDialog.DateTimePickerFirstDay.Value = New Date(2025, 7, 20)
            ' Index 0 of the final count list is written back as 1, while the untouched CP and QF
            ' counts stay 0 and 10.
            vDialog.ComboBoxFinalRaceCount.SelectedIndex = 0
            vDialog.ButtonOK.PerformClick()
            Assert.Equal(DialogResult.OK, vDialog.DialogResult)
            Assert.Equal({"Summer Cup", "2025/07/20", "3", "0", "10", "1"},
                         {vEvent.EventName, vEvent.Firstdate.ToString("yyyy/MM/dd"), vEvent.EventDates.ToString, vEvent.CPRaceCount.ToString, vEvent.QFRaceCount.ToString, vEvent.FinalRaceCount.ToString})
            vDialog.Close()
        End Using
    End Sub

    <Fact>
    Public Sub EventListShowsTheStoredEventsAndForgetsCopyOnTheNextShow()
        StartRace()
        For Each vRow As Object() In {New Object() {3, "Spring", "2025-04-01"}, New Object() {5, "Summer", "2025-07-01"}, New Object() {7, "Autumn", "2025-10-01"}}
            ' Three events with IDs 3, 5 and 7, passed as @p0 to @p2.
            Exec("INSERT INTO events (id, event_name, first_date) VALUES (@p0, @p1, @p2)", vRow)
        Next
        Using vDialog As New DialogEventList
            vDialog.Show()
            ' Names come in sub-item 2, one row an event, in the order they were inserted.
            Assert.Equal({"Spring", "Summer", "Autumn"}, vDialog.ListViewEvent.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(2).Text))
            ' Sub-item 1 shows the first date with slashes although it was stored with dashes.
            Assert.Equal("2025/07/01", vDialog.ListViewEvent.Items(1).SubItems(1).Text)
            vDialog.ListViewEvent.Items(1).Selected = True
            vDialog.ButtonCopy.PerformClick()
            Assert.Equal(DialogResult.OK, vDialog.DialogResult)
            ' SelectedID is the event's stored ID, 5, not its row index 1.
            Assert.Equal(5, vDialog.SelectedID)
            Assert.True(vDialog.CopyFlg)

            vDialog.Hide()
            vDialog.Show()
            ' Showing again resets CopyFlg, so a copy choice does not carry over to the next use.
            Assert.False(vDialog.CopyFlg)
            vDialog.ListViewEvent.Items(0).Selected = True
            vDialog.ButtonOK.PerformClick()
            ' If turns the flag into 1 or 0 so both values compare in one integer array.
            Assert.Equal({3, 0}, {vDialog.SelectedID, If(vDialog.CopyFlg, 1, 0)})
            vDialog.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DriverDialogRefusesANewDriverWithAUsedTransponderNumber()
        StartRace()
        Dim vUsed As New CRaceDriver With {.EventID = 1, .ClassID = 1, .TpNo = "100", .DriverName = "First", .DriverSub = "", .DriverTeam = ""}
        ' Written first, so transponder 100 is already taken when the new driver tries it.
        vUsed.Write()
        Dim vNew As New CRaceDriver With {.EventID = 1, .ClassID = 1, .TpNo = "", .DriverName = "", .DriverSub = "", .DriverTeam = ""}
        Using vDialog As New DialogEventDriver
            vDialog.Show()
            ' NewFlg marks a new driver, the case the number check refuses.
            vDialog.NewFlg = True
            vDialog.InitInfo(vNew)
            vDialog.TextBoxTpNo.Text = "100"
            vDialog.TextBoxDriverName.Text = "Second"
            ' Armed before the click, because PerformClick does not return until the modal message
            ' is closed.
            Dim vMessage = CloseNextMessage(vDialog)
            vDialog.ButtonOK.PerformClick()
            ' The message names the clashing number.
            Assert.Contains("100", vMessage())
            Assert.NotEqual(DialogResult.OK, vDialog.DialogResult)
            ' Refused, the dialog writes nothing into vNew.
            Assert.Equal("", vNew.TpNo)

            ' An edited driver keeps its own number.
            vDialog.NewFlg = False
            vDialog.InitInfo(vUsed)
            vDialog.TextBoxDriverName.Text = "First Edited"
            vDialog.ButtonOK.PerformClick()
            Assert.Equal(DialogResult.OK, vDialog.DialogResult)
            ' The same number passes once NewFlg is False, and the edited name is written back.
            Assert.Equal({"100", "First Edited"}, {vUsed.TpNo, vUsed.DriverName})
            vDialog.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DriverDialogSuggestsEarlierDriversAndHidesAndRestoresThem()
        StartRace()
        For Each vName In {"Yamada", "Yamamoto"}
            ' TpNo is "20" followed by the name's length: 206 for Yamada, 208 for Yamamoto.
            Dim vOld As New CRaceDriver With {.EventID = 1, .ClassID = 1, .TpNo = "20" & vName.Length, .DriverName = vName, .DriverSub = "ヤマ", .DriverTeam = "Team"}
            vOld.Write()
        Next
        ' The new driver belongs to event 2, so both suggestions come from another event's
        ' drivers.
        Dim vNew As New CRaceDriver With {.EventID = 2, .ClassID = 1, .TpNo = "", .DriverName = "", .DriverSub = "", .DriverTeam = ""}
        Using vDialog As New DialogEventDriver
            vDialog.Show()
            vDialog.NewFlg = True
            vDialog.InitInfo(vNew)
            Dim vListed = Function() vDialog.ListViewSuggest.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(1).Text).ToArray()
            ' Lower-case "yamam" still finds Yamamoto, so matching ignores case, and Yamada drops
            ' out.
            vDialog.TextBoxDriverName.Text = "yamam"
            Assert.Equal({"Yamamoto"}, vListed())

            vDialog.TextBoxDriverName.Text = "Yama"
            ' Yama matches both names; Yamamoto is the second row.
            vDialog.ListViewSuggest.Items(1).Selected = True
            vDialog.ButtonHide.PerformClick()
            ' Hide takes Yamamoto out of the normal list.
            Assert.Equal({"Yamada"}, vListed())

            vDialog.CheckBoxShowHidden.Checked = True
            Assert.Equal({"Yamada", "Yamamoto"}, vListed())
            vDialog.ListViewSuggest.Items(1).Selected = True
            ' Hide is disabled while a hidden driver is selected.
            Assert.False(vDialog.ButtonHide.Enabled)
            vDialog.ButtonRestore.PerformClick()
            vDialog.CheckBoxShowHidden.Checked = False
            ' After Restore, Yamamoto is listed again even with hidden drivers off.
            Assert.Equal({"Yamada", "Yamamoto"}, vListed())

            vDialog.ListViewSuggest.Items(1).Selected = True
            vDialog.ButtonUse.PerformClick()
            ' Use fills every field from the chosen earlier driver, transponder 208 included.
            Assert.Equal({"208", "Yamamoto", "ヤマ", "Team"}, {vDialog.TextBoxTpNo.Text, vDialog.TextBoxDriverName.Text, vDialog.TextBoxDriverSub.Text, vDialog.TextBoxDriverTeam.Text})
            vDialog.ButtonOK.PerformClick()
            ' OK writes the filled values into vNew.
            Assert.Equal({"208", "Yamamoto"}, {vNew.TpNo, vNew.DriverName})
            vDialog.Close()
        End Using
    End Sub
    <Fact>
    Public Sub ImportDialogRefusesAFileThatIsNotThere()
        StartRace()
        ' The dialog is never shown; its OK handler is called by name.
        Dim vDialog As New DialogDriverImp
        vDialog.TextBoxFileName.Text = "nope.txt"
        ' The only message raised is the missing file's name followed by "is not found."
        Assert.Equal({"nope.txt is not found."}, Answering(Sub() UiDriver.Click(vDialog, "ButtonOK_Click")))
        ' Refused, the dialog result is not OK.
        Assert.NotEqual(DialogResult.OK, vDialog.DialogResult)
    End Sub

End Class
