Imports Race

Public Class HeatEditScreenTests
    Private Shared Function RunOrder(pRound As CDecoder_Base.RoundCdType) As String()
        ' Lists a round's races as "class heat" in the order the main form's event runs them.
        Return Race.My.MyProject.Forms.FormMain.mEvent.GetRunSequence(pRound).Select(Function(x) x.ClassName & " " & x.HeatName).ToArray
    End Function

    ''' <summary>
    ''' Runs a heat edit button; in the editor each (driver, heat, car) is let go on that slot as a
    ''' drag ends, then pButton is pressed.
    ''' </summary>
    Private Shared Sub EditHeats(pForm As FormEvent, pHandler As String, pButton As String, ParamArray pDrops() As Object)
        ' Answering handles the editor the button opens. pDrops holds triples of driver name, heat
        ' column and car slot, both counted from 1, so ("D9", 3, 2) drops at CardMargin + 2 ×
        ' PitchX across and CardMargin + PitchY down.
        Answering(Sub() Click(pForm, pHandler),
                  Sub(f)
                      Dim vEditor As FormHeatEdit = CType(f, FormHeatEdit)
                      For i As Integer = 0 To pDrops.Length - 1 Step 3
                          Dim vName As String = CStr(pDrops(i))
                          vEditor.Panel1.Controls.OfType(Of UserControlDriver).First(Function(c) c.DriverName = vName).DropAt(
                              New Drawing.Point(UserControlDriver.CardMargin + (CInt(pDrops(i + 1)) - 1) * UserControlDriver.PitchX,
                                        UserControlDriver.CardMargin + (CInt(pDrops(i + 2)) - 1) * UserControlDriver.PitchY))
                      Next
                      ' All drops are made before the closing button is pressed, so OK or Cancel
                      ' acts on every one of them.
                      Click(vEditor, pButton)
                  End Sub)
    End Sub

    <Fact>
    Public Sub HeatEditorClosesTheGapAndKeepsTheDroppedSlotAndOKShowsTheNewHeats()
        NewEvent(10, 12)
        Dim vForm As FormEvent = SelectEvent()
        ' Class A's ten drivers were grouped by entry order into 3, 3, 4: Heat 1 held D8, D9, D10
        ' and Heat 3 held D1 to D4.
        Group(vForm, "ButtonCPGrouping_Click", 0)

        ' D9 leaves the middle of Heat 1 for the second place of Heat 3.
        EditHeats(vForm, "ButtonHeatEditCP_Click", "ButtonOK_Click", "D9", 3, 2)
        ' Heat 1 closes up to D8, D10. D9 takes car 2 of Heat 3 and pushes D2 to D4 down one car
        ' each, so Heat 3 grows to five.
        Assert.Equal({"Heat 1/1/D8", "Heat 1/2/D10", "Heat 2/1/D5", "Heat 2/2/D6", "Heat 2/3/D7",
                      "Heat 3/1/D1", "Heat 3/2/D9", "Heat 3/3/D2", "Heat 3/4/D3", "Heat 3/5/D4"}, Shown(vForm, 3, 0))
    End Sub

    <Fact>
    Public Sub HeatEditorCancelSavesNothing()
        NewEvent(10, 12)
        Dim vForm As FormEvent = SelectEvent()
        Group(vForm, "ButtonCPGrouping_Click", 0)
        Group(vForm, "ButtonQFGrouping_Click")
        Dim vBefore As String() = Shown(vForm, 4, 0)

        ' Moving all three drivers out of Heat 1 would empty that heat. Cancel must leave both the
        ' grid and the stored heat counts as they were.
        EditHeats(vForm, "ButtonHeatEditQF_Click", "ButtonCancel_Click", "D8", 3, 1, "D9", 3, 1, "D10", 3, 1)
        Assert.Equal(vBefore, Shown(vForm, 4, 0))
        ' Ten drivers and twelve drivers in heats of four both make three heats.
        Assert.Equal({"3", "3"}, Values("SELECT qf_heat_count FROM classes"))
    End Sub

    <Fact>
    Public Sub HeatEditorClosesAnEmptiedMainAndStoresTheMainsLeft()
        NewEvent(5)
        ' A Main A of one and later mains of two split the five drivers 1, 2, 2.
        Exec("UPDATE classes SET final_grid_order = @p0, final_heat_max_size_a = 1, final_heat_max_size = 2", CInt(CRaceClass.GridOrder.Input))
        Dim vForm As FormEvent = SelectEvent()
        Group(vForm, "ButtonRACGrouping_Click")
        Assert.Equal({"Main A/1/D1", "Main B/1/D2", "Main B/2/D3", "Main C/1/D4", "Main C/2/D5"}, Shown(vForm, 5, 0))

        ' D1 leaves Main A for the third car of Main C, which leaves Main A empty.
        EditHeats(vForm, "ButtonHeatEditFinal_Click", "ButtonOK_Click", "D1", 3, 3)
        ' The emptied main is removed and the others move up a letter: the old Main B becomes Main
        ' A, and the old Main C, with D1 last, becomes Main B.
        Assert.Equal({"Main A/1/D2", "Main A/2/D3", "Main B/1/D4", "Main B/2/D5", "Main B/3/D1"}, Shown(vForm, 5, 0))
        Assert.Equal({"2"}, Values("SELECT final_heat_count FROM classes"))
    End Sub

    <Fact>
    Public Sub ClassOrderDialogReordersTheClassesAndTheClassCombosFollow()
        NewEvent(3, 2)
        Dim vForm As FormEvent = SelectEvent()

        Answering(Sub() Click(vForm, "ButtonClassOrder_Click"),
                  Sub(f)
                      Dim vDialog As DialogClassOrder = CType(f, DialogClassOrder)
                      ' Class B's card is dropped at the first slot's position, which puts it
                      ' before Class A.
                      vDialog.Panel1.Controls.OfType(Of UserControlClassOrder).First(Function(c) c.ClassName = "Class B").DropAt(
                          New Drawing.Point(UserControlClassOrder.CardMargin, UserControlClassOrder.CardMargin))
                      Click(vDialog, "ButtonOK_Click")
                  End Sub)
        Assert.Equal({"Class B", "Class A"}, Race.My.MyProject.Forms.FormMain.mEvent.ClassList.Select(Function(c) c.ClassName))
        For Each vCombo As ComboBox In {vForm.ComboBoxClass, vForm.ComboBoxDriverClass, vForm.ComboBoxCPClass, vForm.ComboBoxQFClass, vForm.ComboBoxFinalClass}
            ' Every class combo on the event form is refilled as "position: name" in the new
            ' order.
            Assert.Equal({"1: Class B", "2: Class A"}, vCombo.Items.Cast(Of String))
        Next
        ' The grid read here now has two rows, which matches Class B's two drivers.
        Assert.Equal(2, Shown(vForm, 3, 0).Length)
    End Sub

    <Fact>
    Public Sub FinalOrderDialogSavesTheOrderTheFinalsRun()
        NewEvent(3, 3)
        ' Each class of three gets a Main A of two and a Main B of one.
        Exec("UPDATE classes SET final_grid_order = @p0, final_heat_max_size_a = 2, final_heat_max_size = 2", CInt(CRaceClass.GridOrder.Input))
        Dim vForm As FormEvent = SelectEvent()
        Group(vForm, "ButtonRACGrouping_Click")
        Dim vMoveUp As Action(Of Form, String) = Sub(f, pButton)
                                                     Dim vDialog As DialogFinalOrder = CType(f, DialogFinalOrder)
                                                     ' Index 2 is Class B Main B, the third race in the
                                                     ' run order. Moving it up places it before Class A
                                                     ' Main A.
                                                     vDialog.ListBoxFinal.SelectedIndex = 2
                                                     Click(vDialog, "ButtonUp_Click")
                                                     Click(vDialog, pButton)
                                                 End Sub

        Answering(Sub() Click(vForm, "ButtonFinalOrder_Click"), Sub(f) vMoveUp(f, "ButtonCancel_Click"))
        ' After Cancel the run order is still as grouped, with each class's Main B running before
        ' its Main A.
        Assert.Equal({"Class A Main B", "Class A Main A", "Class B Main B", "Class B Main A"}, RunOrder(CDecoder_Base.RoundCdType.rcFinal))

        Answering(Sub() Click(vForm, "ButtonFinalOrder_Click"), Sub(f) vMoveUp(f, "ButtonOK_Click"))
        Assert.Equal({"Class A Main B", "Class B Main B", "Class A Main A", "Class B Main A"}, RunOrder(CDecoder_Base.RoundCdType.rcFinal))
    End Sub
End Class
