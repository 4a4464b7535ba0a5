''' <summary>
''' Edits the class given to InitInfo: its name and the CP, QF and Final settings. The values are
''' written back to that class on OK only. The mode combos show RaceModeType - 1 ("Min", "LAP")
''' as FormEvent's class tab does; the other combos list the CRaceClass enums by value.
''' </summary>
Public Class DialogEventClass

    ''' <summary>
    ''' The class passed to InitInfo. OK writes straight into this object, so InitInfo must run
    ''' before the dialog is shown. Cancel leaves the object as it was, and saving it is left to the
    ''' caller.
    ''' </summary>
    Private mClass As CRaceClass

    Public Sub New()
        InitializeComponent()

        ' The combos list the enum names in declaration order. InitInfo and OK use SelectedIndex
        ' as the enum value, so this lines up only while each enum's values run 0, 1, 2 in that
        ' same order.
        For Each vCombo As ComboBox In {ComboBoxCPRaceType, ComboBoxQFRaceType, ComboBoxFinalRaceType}
            vCombo.Items.AddRange([Enum].GetNames(GetType(CRaceClass.RaceType)))
        Next
        For Each vCombo As ComboBox In {ComboBoxCPStartType, ComboBoxQFStartType, ComboBoxFinalStartType}
            vCombo.Items.AddRange([Enum].GetNames(GetType(CRaceClass.StartType)))
        Next
        For Each vCombo As ComboBox In {ComboBoxCPGridOrder, ComboBoxQFGridOrder, ComboBoxFinalGridOrder}
            vCombo.Items.AddRange([Enum].GetNames(GetType(CRaceClass.GridOrder)))
        Next
    End Sub

    ''' <summary>
    ''' This clamps the value into the box's range, because setting NumericUpDown.Value outside
    ''' Minimum..Maximum throws. For example, with Maximum 20, a stored 25 shows as 20 and is
    ''' written back as 20 on OK.
    ''' </summary>
    Private Shared Sub SetNumber(pBox As NumericUpDown, pValue As Integer)
        pBox.Value = Math.Min(pBox.Maximum, Math.Max(pBox.Minimum, pValue))
    End Sub

    Public Sub InitInfo(pClass As CRaceClass)
        mClass = pClass
        With pClass
            TextBoxClassName.Text = .ClassName

            ' Modes are stored 1-based, so mode 1 selects index 0. A stored mode of 0 gives index
            ' -1, which clears the combo, and OK then writes -1 + 1 = 0 back.
            ComboBoxCPRaceMode.SelectedIndex = .CPRaceMode - 1
            SetNumber(NumericUpDownCPRaceTime, .CPRaceTime)
            ' The enum value is used directly as the index. A value beyond the listed names would
            ' throw here.
            ComboBoxCPRaceType.SelectedIndex = .CPRaceType
            ComboBoxCPStartType.SelectedIndex = .CPStartType
            SetNumber(NumericUpDownCPHeatMaxSize, .CPHeatMaxSize)
            ComboBoxCPGridOrder.SelectedIndex = .CPGridOrder
            SetNumber(NumericUpDownCPPointNum, .CPPointNumber)

            ComboBoxQFRaceMode.SelectedIndex = .QFRaceMode - 1
            SetNumber(NumericUpDownQFRaceTime, .QFRaceTime)
            ComboBoxQFRaceType.SelectedIndex = .QFRaceType
            ComboBoxQFStartType.SelectedIndex = .QFStartType
            SetNumber(NumericUpDownQFHeatMaxSize, .QFHeatMaxSize)
            ComboBoxQFGridOrder.SelectedIndex = .QFGridOrder
            SetNumber(NumericUpDownQFPointNum, .QFPointNumber)

            ComboBoxFinalRaceMode.SelectedIndex = .FinalRaceMode - 1
            SetNumber(NumericUpDownFinalRaceTime, .FinalRaceTime)
            ' Finals carry a second race time and heat size with the A suffix. Each is set from
            ' its own box.
            SetNumber(NumericUpDownFinalRaceTimeA, .FinalRaceTimeA)
            ComboBoxFinalRaceType.SelectedIndex = .FinalRaceType
            ComboBoxFinalStartType.SelectedIndex = .FinalStartType
            SetNumber(NumericUpDownFinalHeatMaxSize, .FinalHeatMaxSize)
            SetNumber(NumericUpDownFinalHeatMaxSizeA, .FinalHeatMaxSizeA)
            ComboBoxFinalGridOrder.SelectedIndex = .FinalGridOrder
            SetNumber(NumericUpDownFinalPointNum, .FinalPointNumber)
        End With
    End Sub

    ''' <summary>
    ''' Every field is copied in one pass, with no checks. A combo still at -1 writes -1 for type,
    ''' start and grid order, and 0 for mode.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        With mClass
            .ClassName = TextBoxClassName.Text

            .CPRaceMode = CType(ComboBoxCPRaceMode.SelectedIndex + 1, CDecoder_Base.RaceModeType)
            .CPRaceTime = CInt(NumericUpDownCPRaceTime.Value)
            .CPRaceType = CType(ComboBoxCPRaceType.SelectedIndex, CRaceClass.RaceType)
            .CPStartType = CType(ComboBoxCPStartType.SelectedIndex, CRaceClass.StartType)
            .CPHeatMaxSize = CInt(NumericUpDownCPHeatMaxSize.Value)
            .CPGridOrder = CType(ComboBoxCPGridOrder.SelectedIndex, CRaceClass.GridOrder)
            .CPPointNumber = CInt(NumericUpDownCPPointNum.Value)

            .QFRaceMode = CType(ComboBoxQFRaceMode.SelectedIndex + 1, CDecoder_Base.RaceModeType)
            .QFRaceTime = CInt(NumericUpDownQFRaceTime.Value)
            .QFRaceType = CType(ComboBoxQFRaceType.SelectedIndex, CRaceClass.RaceType)
            .QFStartType = CType(ComboBoxQFStartType.SelectedIndex, CRaceClass.StartType)
            .QFHeatMaxSize = CInt(NumericUpDownQFHeatMaxSize.Value)
            .QFGridOrder = CType(ComboBoxQFGridOrder.SelectedIndex, CRaceClass.GridOrder)
            .QFPointNumber = CInt(NumericUpDownQFPointNum.Value)

            .FinalRaceMode = CType(ComboBoxFinalRaceMode.SelectedIndex + 1, CDecoder_Base.RaceModeType)
            .FinalRaceTime = CInt(NumericUpDownFinalRaceTime.Value)
            .FinalRaceTimeA = CInt(NumericUpDownFinalRaceTimeA.Value)
            .FinalRaceType = CType(ComboBoxFinalRaceType.SelectedIndex, CRaceClass.RaceType)
            .FinalStartType = CType(ComboBoxFinalStartType.SelectedIndex, CRaceClass.StartType)
            .FinalHeatMaxSize = CInt(NumericUpDownFinalHeatMaxSize.Value)
            .FinalHeatMaxSizeA = CInt(NumericUpDownFinalHeatMaxSizeA.Value)
            .FinalGridOrder = CType(ComboBoxFinalGridOrder.SelectedIndex, CRaceClass.GridOrder)
            .FinalPointNumber = CInt(NumericUpDownFinalPointNum.Value)
        End With
        ' Setting DialogResult closes the modal dialog. The caller then stores the edited class,
        ' with Update for an edit and Write for a new one.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        ' Nothing is copied here, so mClass keeps the values it had before the dialog.
        DialogResult = DialogResult.Cancel
    End Sub

End Class
