Imports System.IO
Imports System.Reflection
Imports Race

''' <summary>The event, class and driver jobs of Event Settings, run through FormEvent's own handlers.</summary>
Public Class EventScreenTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own form from
    ''' OpenEventForm.
    ''' </summary>
    Private mForm As FormEvent = OpenEventForm()

    Private Shared ReadOnly Property Main As FormMain
        Get
            Return Race.My.MyProject.Forms.FormMain
        End Get
    End Property

    Private Sub AddEvent(pName As String)
        ' The dialog is filled and confirmed inside the handler; CP race count index 2 reads back
        ' as "2" after a restart.
        Answering(Sub() Click(mForm, "ButtonEventAdd_Click"),
                  Sub(d)
                      Dim vDialog = CType(d, DialogEvent)
                      vDialog.TextBoxEventName.Text = pName
                      vDialog.ComboBoxCPRaceCount.SelectedIndex = 2
                      vDialog.ButtonOK.PerformClick()
                  End Sub)
    End Sub

    Private Sub AddClass(pName As String, pCPDrivers As Integer, pQFOrder As CRaceClass.GridOrder, pFinalDriversA As Integer)
        Answering(Sub() Click(mForm, "ButtonClassAdd_Click"),
                  Sub(d)
                      Dim vDialog = CType(d, DialogEventClass)
                      vDialog.TextBoxClassName.Text = pName
                      vDialog.NumericUpDownCPHeatMaxSize.Value = pCPDrivers
                      ' The enum value is used directly as the combo index: BestLap shows as "Best
                      ' Lap" and Untouched shows as "Same Order as CP", so the combo's item order
                      ' follows the enum.
                      vDialog.ComboBoxQFGridOrder.SelectedIndex = pQFOrder
                      vDialog.NumericUpDownFinalHeatMaxSizeA.Value = pFinalDriversA
                      vDialog.ButtonOK.PerformClick()
                  End Sub)
    End Sub

    ''' <summary>Select on the event tab: picks the event named pName in the list, then OK or Copy; a copy's DialogEvent gets pCopyAnswer.</summary>
    Private Sub SelectEvent(pName As String, Optional pCopyAnswer As Action(Of DialogEvent) = Nothing)
        ' One handler answers both dialogs: first the event list, where the row whose third column
        ' holds pName is selected, and then, only on Copy, the DialogEvent that follows it.
        Answering(Sub() Click(mForm, "ButtonEventSetup_Click"),
                  Sub(d)
                      If TypeOf d Is DialogEventList Then
                          Dim vList = CType(d, DialogEventList)
                          vList.ListViewEvent.Items.Cast(Of ListViewItem).First(Function(x) x.SubItems(2).Text = pName).Selected = True
                          If pCopyAnswer Is Nothing Then vList.ButtonOK.PerformClick() Else vList.ButtonCopy.PerformClick()
                      Else
                          pCopyAnswer(CType(d, DialogEvent))
                      End If
                  End Sub)
    End Sub

    Private Function AddDriver(pTpNo As String, pName As String) As List(Of String)
        ' The return value is the list of messages shown while the dialog was open, which is how a
        ' refused number is observed.
        Return Answering(Sub() Click(mForm, "ButtonDriverAdd_Click"),
                         Sub(d)
                             Dim vDialog = CType(d, DialogEventDriver)
                             vDialog.TextBoxTpNo.Text = pTpNo
                             vDialog.TextBoxDriverName.Text = pName
                             ' A refusal's message box opens after this tick, so the driver's timer can answer it.
                             vDialog.BeginInvoke(Sub()
                                                     vDialog.ButtonOK.PerformClick()
                                                     ' If OK was refused, DialogResult is still None and
                                                     ' the dialog stays open, so Cancel closes it and
                                                     ' lets Answering return.
                                                     If vDialog.DialogResult = DialogResult.None Then vDialog.ButtonCancel.PerformClick()
                                                 End Sub)
                         End Sub)
    End Function

    Private Function GridColumn(pColumn As String) As String()
        ' Each cell is read as the grid shows it; a cell whose Value is Nothing would throw here.
        Return mForm.DataGridViewDriver.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(pColumn).Value.ToString).ToArray()
    End Function

    Private Function EventNames() As String()
        ' The names come from the database, not from the form, so they show what was really
        ' written or deleted.
        Return Main.mDecoder.mDB_UI_ReadOnly.SelectEvents().Rows.Cast(Of DataRow).Select(Function(r) r("event_name").ToString).ToArray()
    End Function

    <Fact>
    Public Sub TheStartWindowsButtonOpensEventSettingsWithSixTabs()
        Dim vTabs As String() = Nothing
        ' The form from the field is closed so that only the form the main window's button opens
        ' is inspected.
        mForm.Close()
        Answering(Sub() Click(Main, "ButtonEvent_Click"),
                  Sub(d)
                      vTabs = CType(d, FormEvent).TabControl1.TabPages.Cast(Of TabPage).Select(Function(t) t.Text).ToArray()
                      ' The form is closed inside the handler; otherwise the shown window would
                      ' stay open after the check.
                      d.Close()
                  End Sub)
        Assert.Equal({"Event", "Class", "Driver", "Control Practice", "Qualify", "Final"}, vTabs)
    End Sub

    <Fact>
    Public Sub AnEventWithTwoClassesComesBackFromTheListAfterARestart()
        AddEvent("Spring Cup")
        AddClass("Open", 4, CRaceClass.GridOrder.BestLap, 8)
        AddClass("Stock", 6, CRaceClass.GridOrder.Untouched, 9)
        Assert.Equal("Spring Cup", mForm.TextBoxEventName.Text)

        mForm.Close()
        ' FormMain_Load is non-public, so it is invoked through reflection to run a new start on
        ' the same data; the closed FormEvent is then replaced by the default instance and shown
        ' again.
        GetType(FormMain).GetMethod("FormMain_Load", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {Main, EventArgs.Empty})
        mForm = Race.My.MyProject.Forms.FormEvent
        mForm.Show()
        SelectEvent("Spring Cup")

        Assert.Equal({"Spring Cup", "2"}, {mForm.TextBoxEventName.Text, mForm.ComboBoxCPRaceCount.Text})
        ' Class combo entries are numbered from 1 in the form "n: name", in the order the classes
        ' were added.
        Assert.Equal({"1: Open", "2: Stock"}, mForm.ComboBoxClass.Items.Cast(Of String))
        Assert.Equal({"4", "Best Lap", "8"}, {mForm.TextBoxCPDrivers.Text, mForm.ComboBoxCp2QFGridOrder.Text, mForm.TextBoxFinalDriversA.Text})
        mForm.ComboBoxClass.SelectedIndex = 1
        ' Selecting the second class refreshes all three class fields from that class's stored
        ' settings.
        Assert.Equal({"6", "Same Order as CP", "9"}, {mForm.TextBoxCPDrivers.Text, mForm.ComboBoxCp2QFGridOrder.Text, mForm.TextBoxFinalDriversA.Text})
        ' The driver grid was filled while its tab was hidden; shown, it keeps the entry columns hidden.
        mForm.TabControl1.SelectedIndex = 2
        Assert.Equal({"tp_no", "driver_name", "driver_memo", "driver_team"},
                     mForm.DataGridViewDriver.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.Name))
    End Sub

    <Fact>
    Public Sub CopyingAnEventKeepsTheCopyOnOkAndRemovesItOnCancel()
        AddEvent("Spring Cup")
        AddClass("Open", 4, CRaceClass.GridOrder.BestLap, 8)

        ' The copy's DialogEvent gets a new name and OK, after which the copy becomes the form's
        ' current event with the original's class.
        SelectEvent("Spring Cup", Sub(d)
                                      d.TextBoxEventName.Text = "Autumn Cup"
                                      d.ButtonOK.PerformClick()
                                  End Sub)
        Assert.Equal({"Spring Cup", "Autumn Cup"}, EventNames())
        Assert.Equal({"Autumn Cup", "1: Open"}, {mForm.TextBoxEventName.Text, mForm.ComboBoxClass.Text})

        ' Cancel on the copy leaves the list as it was and leaves no current event, so EventID is
        ' 0.
        SelectEvent("Spring Cup", Sub(d) d.ButtonCancel.PerformClick())
        Assert.Equal({"Spring Cup", "Autumn Cup"}, EventNames())
        Assert.Equal(0, Main.mEvent.EventID)
    End Sub

    <Fact>
    Public Sub AnEventIsEditedAndDeleted()
        AddEvent("Spring Cup")
        Answering(Sub() Click(mForm, "ButtonEventEdit_Click"),
                  Sub(d)
                      CType(d, DialogEvent).TextBoxEventName.Text = "Spring Cup 2"
                      CType(d, DialogEvent).ButtonOK.PerformClick()
                  End Sub)
        Assert.Equal({"Spring Cup 2"}, EventNames())
        Assert.Equal("Spring Cup 2", mForm.TextBoxEventName.Text)

        ' With no handler, Answering still collects the single message that the delete raises.
        Dim vMessages = Answering(Sub() Click(mForm, "ButtonEventDelete_Click"))
        Assert.Single(vMessages)
        Assert.Empty(EventNames())
        Assert.Equal(0, Main.mEvent.EventID)
    End Sub

    <Fact>
    Public Sub AClassIsEditedAndTheLastAndFirstClassesAreDeleted()
        AddEvent("Spring Cup")
        AddClass("Open", 4, CRaceClass.GridOrder.BestLap, 8)
        AddClass("Stock", 6, CRaceClass.GridOrder.Untouched, 9)
        ' The first class is selected so that the edit dialog opens on "Open".
        mForm.ComboBoxClass.SelectedIndex = 0
        Answering(Sub() Click(mForm, "ButtonClassEdit_Click"),
                  Sub(d)
                      CType(d, DialogEventClass).NumericUpDownCPHeatMaxSize.Value = 5
                      CType(d, DialogEventClass).ButtonOK.PerformClick()
                  End Sub)
        Assert.Equal("5", mForm.TextBoxCPDrivers.Text)
        ' The edit reaches the in-memory ClassList as well as the text box.
        Assert.Equal(5, Main.mEvent.ClassList(0).CPHeatMaxSize)

        ' The deleted class was the last in the combo, so its old index is past the end of the list.
        mForm.ComboBoxClass.SelectedIndex = 1
        Answering(Sub() Click(mForm, "ButtonClassDelete_Click"))
        Assert.Equal({"1: Open"}, mForm.ComboBoxClass.Items.Cast(Of String))
        ' Deleting the only class left empties the combo and leaves no class rows for the event.
        Answering(Sub() Click(mForm, "ButtonClassDelete_Click"))
        Assert.Empty(mForm.ComboBoxClass.Items)
        Assert.Equal(0, Main.mEvent.GetClassesTable().Rows.Count)
    End Sub

    <Fact>
    Public Sub DriversAreAddedEditedAndDeletedInTheSelectedClass()
        AddEvent("Spring Cup")
        AddClass("Open", 4, CRaceClass.GridOrder.BestLap, 8)
        AddClass("Stock", 6, CRaceClass.GridOrder.Untouched, 9)
        mForm.TabControl1.SelectedIndex = 2
        ' The drivers go into the second class ("Stock"); switching to the first class later must
        ' show none of them.
        mForm.ComboBoxDriverClass.SelectedIndex = 1
        AddDriver("101", "Ann")
        AddDriver("102", "Bob")
        AddDriver("103", "Cid")

        ' Selecting row 1 ("Bob") makes the edit act on that row; row 2 ("Cid") is then deleted.
        mForm.DataGridViewDriver.Rows(1).Selected = True
        Answering(Sub() Click(mForm, "ButtonDriverEdit_Click"),
                  Sub(d)
                      CType(d, DialogEventDriver).TextBoxDriverName.Text = "Bobby"
                      CType(d, DialogEventDriver).ButtonOK.PerformClick()
                  End Sub)
        mForm.DataGridViewDriver.Rows(2).Selected = True
        Answering(Sub() Click(mForm, "ButtonDriverDelete_Click"))

        Assert.Equal({"Ann", "Bobby"}, GridColumn("driver_name"))
        ' The label counts the rows of the selected class only, as the switch to class 0 then
        ' shows.
        Assert.Equal("2 Drivers", mForm.LabelDriverNum.Text)
        mForm.ComboBoxDriverClass.SelectedIndex = 0
        Assert.Equal("0 Drivers", mForm.LabelDriverNum.Text)
    End Sub

    <Fact>
    Public Sub ASecondDriverWithAUsedTransponderNumberIsRefused()
        AddEvent("Spring Cup")
        AddClass("Open", 4, CRaceClass.GridOrder.BestLap, 8)
        mForm.TabControl1.SelectedIndex = 2
        AddDriver("101", "Ann")

        ' The refused add shows exactly one message, and that message names the number already in
        ' use.
        Dim vMessages = AddDriver("101", "Bob")
        Assert.Contains("101", Assert.Single(vMessages))
        Assert.Equal({"Ann"}, GridColumn("driver_name"))
    End Sub

    <Fact>
    Public Sub TenDriversAreImportedFromAFileIntoTheSelectedClass()
        AddEvent("Spring Cup")
        ' Without a class there is nothing to import into.
        Assert.Empty(Answering(Sub() Click(mForm, "ButtonDriverImport_Click")))
        AddClass("Open", 4, CRaceClass.GridOrder.BestLap, 8)
        AddClass("Stock", 6, CRaceClass.GridOrder.Untouched, 9)
        ' The file has ten drivers: 201 in full-width letters with a hiragana memo, an empty line,
        ' and then 202 to 210, where only the even numbers carry a memo field.
        Dim vLines As New List(Of String) From {"201" & vbTab & "Ｔａｒｏ　Ｙａｍａｄａ" & vbTab & "やまだ　たろう" & vbTab & "Ｔｅａｍ１", ""}
        For i As Integer = 2 To 10
            vLines.Add((200 + i).ToString & vbTab & "Driver " & i & If(i Mod 2 = 0, vbTab & "ごとう", ""))
        Next
        File.WriteAllLines("drivers.txt", vLines, Text.Encoding.UTF8)
        mForm.TabControl1.SelectedIndex = 2
        mForm.ComboBoxDriverClass.SelectedIndex = 1

        Dim vMessages = Answering(Sub() Click(mForm, "ButtonDriverImport_Click"),
                                  Sub(d)
                                      CType(d, DialogDriverImp).TextBoxFileName.Text = Path.GetFullPath("drivers.txt")
                                      CType(d, DialogDriverImp).ButtonOK.PerformClick()
                                  End Sub)

        ' The single completion message is the only one shown, so no line of this file was
        ' refused.
        Assert.Equal({"インポート完了"}, vMessages)
        Assert.Equal("10 Drivers", mForm.LabelDriverNum.Text)
        ' The first row is normalised as in DriverDataTests: ASCII name and team, and a katakana
        ' memo.
        Assert.Equal({"Taro Yamada", "ヤマダ タロウ", "Team1"}, {GridColumn("driver_name")(0), GridColumn("driver_memo")(0), GridColumn("driver_team")(0)})
    End Sub

    <Fact>
    Public Sub ADriverOfAnEarlierEventIsOfferedAndUsedForTheNewEvent()
        AddEvent("Spring Cup")
        AddClass("Open", 4, CRaceClass.GridOrder.BestLap, 8)
        mForm.TabControl1.SelectedIndex = 2
        AddDriver("101", "Taro Yamada")
        AddEvent("Autumn Cup")
        AddClass("Touring", 4, CRaceClass.GridOrder.BestLap, 8)

        ' Hiding and restoring a candidate are tried on the dialog itself (DialogTests).
        Dim vOffered As Integer
        ' Typing part of a name lists drivers from the earlier event; Use copies the selected
        ' candidate into the dialog, and OK writes it into the new event's class.
        Answering(Sub() Click(mForm, "ButtonDriverAdd_Click"),
                  Sub(d)
                      Dim vDialog = CType(d, DialogEventDriver)
                      vDialog.TextBoxDriverName.Text = "yama"
                      vOffered = vDialog.ListViewSuggest.Items.Count
                      vDialog.ListViewSuggest.Items(0).Selected = True
                      vDialog.ButtonUse.PerformClick()
                      vDialog.ButtonOK.PerformClick()
                  End Sub)

        ' Exactly one candidate is offered, and its transponder number is carried over together
        ' with the name.
        Assert.Equal(1, vOffered)
        Assert.Equal({"101"}, GridColumn("tp_no"))
        Assert.Equal({"Taro Yamada"}, GridColumn("driver_name"))
    End Sub
End Class
