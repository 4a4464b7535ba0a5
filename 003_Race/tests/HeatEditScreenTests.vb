Imports Race

Public Class HeatEditScreenTests
    Private Shared Function RunOrder(pRound As CDecoder_Base.RoundCdType) As String()
        Return Race.My.MyProject.Forms.FormMain.mEvent.GetRunSequence(pRound).Select(Function(x) x.ClassName & " " & x.HeatName).ToArray
    End Function

    <Fact>
    Public Sub FinalOrderDialogSavesTheOrderTheFinalsRun()
        NewEvent(3, 3)
        Exec("UPDATE classes SET final_grid_order = @p0, final_heat_max_size_a = 2, final_heat_max_size = 2", CInt(CRaceClass.GridOrder.Input))
        Dim vForm As FormEvent = SelectEvent()
        Group(vForm, "ButtonRACGrouping_Click")
        Dim vMoveUp As Action(Of Form, String) = Sub(f, pButton)
                                                     Dim vDialog As DialogFinalOrder = CType(f, DialogFinalOrder)
                                                     vDialog.ListBoxFinal.SelectedIndex = 2
                                                     Click(vDialog, "ButtonUp_Click")
                                                     Click(vDialog, pButton)
                                                 End Sub

        Answering(Sub() Click(vForm, "ButtonFinalOrder_Click"), Sub(f) vMoveUp(f, "ButtonCancel_Click"))
        Assert.Equal({"Class A Main B", "Class A Main A", "Class B Main B", "Class B Main A"}, RunOrder(CDecoder_Base.RoundCdType.rcFinal))

        Answering(Sub() Click(vForm, "ButtonFinalOrder_Click"), Sub(f) vMoveUp(f, "ButtonOK_Click"))
        Assert.Equal({"Class A Main B", "Class B Main B", "Class A Main A", "Class B Main A"}, RunOrder(CDecoder_Base.RoundCdType.rcFinal))
    End Sub
End Class
