' Loads event settings from the shared event object into the form's controls and writes them back.
' It also prints driver lists and heat arrangements from the event's class, heat and entry tables.
' Each print button resets a set of form-level position counters, and PrintDocument.Print then
' raises the matching PrintPage handler once per page. Each handler resumes at the class, heat and
' driver saved by the previous page, and saves a new position when a third column would be needed.
' After the control practice and qualify printouts, the same heats are written as JSON files that
' reuse the race counter, so the JSON step must run after printing has finished.
Partial Public Class FormEvent
    Inherits System.Windows.Forms.Form

#Region "変数"

    ''' <summary>
    ''' Copies the event held by FormMain.mEvent into the controls. Combo indices are offset from
    ''' the stored counts: EventDates and FinalRaceCount use item 0 for a count of 1, so EventDates
    ''' 3 selects index 2. The CP and QF counts use the index as is, so index 0 means zero races.
    ''' EventSetDispToObj applies the reverse mapping.
    ''' </summary>
    Private Sub UpdateEventDisp()

        Dim Event1 As CEvent = FormMain.mEvent

        TextBoxEventName.Text = Event1.EventName
        ' Shown as yyyy/MM/dd so that EventSetDispToObj can read it back with ParseExact on the
        ' same pattern.
        TextBoxFirstDay.Text = Event1.Firstdate.ToString("yyyy/MM/dd")
        ComboBoxEventDates.SelectedIndex = Event1.EventDates - 1
        ComboBoxCPRaceCount.SelectedIndex = Event1.CPRaceCount
        ComboBoxQFRaceCount.SelectedIndex = Event1.QFRaceCount
        ComboBoxFinalRaceCount.SelectedIndex = Event1.FinalRaceCount - 1
        ' Rebuilt last, which also resets all five class selectors to the first class.
        UpdateClassComboBox()

        Event1 = Nothing

    End Sub

    ''' <summary>
    ''' Refills the five class selectors from ClassList with identical items numbered from 1. For
    ''' example, the third class appears as "3: " followed by its name, so an item's index equals
    ''' the class's position in ClassList.
    ''' </summary>
    Private Sub UpdateClassComboBox()

        Dim Event1 As CEvent = FormMain.mEvent

        ComboBoxClass.Items.Clear()
        ComboBoxDriverClass.Items.Clear()
        ComboBoxCPClass.Items.Clear()
        ComboBoxQFClass.Items.Clear()
        ComboBoxFinalClass.Items.Clear()
        For i As Integer = 0 To Event1.ClassList.Count - 1
            ComboBoxClass.Items.Add((i + 1).ToString & ": " & Event1.ClassList(i).ClassName)
            ComboBoxDriverClass.Items.Add((i + 1).ToString & ": " & Event1.ClassList(i).ClassName)
            ComboBoxCPClass.Items.Add((i + 1).ToString & ": " & Event1.ClassList(i).ClassName)
            ComboBoxQFClass.Items.Add((i + 1).ToString & ": " & Event1.ClassList(i).ClassName)
            ComboBoxFinalClass.Items.Add((i + 1).ToString & ": " & Event1.ClassList(i).ClassName)
        Next
        ' Clearing left every selector with no selection. With at least one class, all five are
        ' set to the first one; an event with no classes leaves them empty and unselected.
        If ComboBoxClass.Items.Count > 0 Then
            ComboBoxClass.SelectedIndex = 0
            ComboBoxDriverClass.SelectedIndex = 0
            ComboBoxCPClass.SelectedIndex = 0
            ComboBoxQFClass.SelectedIndex = 0
            ComboBoxFinalClass.SelectedIndex = 0
        End If

        Event1 = Nothing

    End Sub

    ''' <summary>
    ''' Writes the controls back into FormMain.mEvent using the inverse of the offsets in
    ''' UpdateEventDisp: index 2 in the days combo stores EventDates 3. A combo with no selection
    ''' has SelectedIndex -1, which stores 0 for EventDates and FinalRaceCount and -1 for the CP and
    ''' QF counts.
    ''' </summary>
    Private Sub EventSetDispToObj()

        Dim Event1 As CEvent = FormMain.mEvent

        Event1.EventName = TextBoxEventName.Text
        ' An empty date box leaves Firstdate unchanged. Any other text must match yyyy/MM/dd or
        ' ParseExact throws FormatException; the Nothing provider means the current culture, whose
        ' date separator stands in for each slash of the pattern.
        If TextBoxFirstDay.Text <> "" Then
            Event1.Firstdate = Date.ParseExact(TextBoxFirstDay.Text, "yyyy/MM/dd", Nothing)
        End If
        Event1.EventDates = ComboBoxEventDates.SelectedIndex + 1
        Event1.CPRaceCount = ComboBoxCPRaceCount.SelectedIndex
        Event1.QFRaceCount = ComboBoxQFRaceCount.SelectedIndex
        Event1.FinalRaceCount = ComboBoxFinalRaceCount.SelectedIndex + 1

        Event1 = Nothing

    End Sub

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#End Region

#Region "ドライバーリスト印刷"

    ''' <summary>
    ''' Fonts shared by the three PrintPage handlers; their Height values also set the vertical
    ''' spacing of the header, rows and footer.
    ''' </summary>
    Private PrtFontTitle As Font = New Font("Arial", 18)
    Private PrtFontHeader As Font = New Font("Arial", 10)
    Private PrtFontHeader2 As Font = New Font("Arial", 12)
    Private PrtFontBody As Font = New Font("Arial", 10)
    Private PrtFontLap As Font = New Font("Courier New", 7)

    Private NetEntry As New CNetEntry

    ''' <summary>
    ''' Prints the driver list grouped by class, and cancelling the copies dialog exits before
    ''' anything changes. The counters are reset first because PrintDocumentDriver_PrintPage resumes
    ''' from them on every page. Print returns once the handler stops setting HasMorePages.
    ''' </summary>
    Private Sub ButtonDriverPrint_Click(sender As Object, e As EventArgs) Handles ButtonDriverPrint.Click

        If FormMain.DialogCopies.ShowDialog() = DialogResult.Cancel Then Exit Sub
        Cursor.Current = Cursors.WaitCursor

        DriverListLineNo = 0
        DriverListColNo = 0
        DriverListI = 0
        DriverListK = 0
        DriverListRaceNum = 1
        With PrintDocumentDriver
            .DocumentName = "Driver List"
            ' CShort throws OverflowException if the dialog returns more than 32767 copies.
            .PrinterSettings.Copies = CShort(FormMain.DialogCopies.GetCopies())
            .PrinterSettings.PrinterName = FormMain.DialogCopies.GetPrinterName()
            .Print()
        End With

        Cursor.Current = Cursors.Default
        MsgBox("印刷完了")

    End Sub

    ''' <summary>
    ''' Draws one page of the class-by-class driver list in up to two columns of 54 lines.
    ''' DriverListI is the class to resume at, DriverListK the driver within it, and
    ''' DriverListLineNo and DriverListColNo the current slot. When a break would open a third
    ''' column, it saves those indices, sets HasMorePages and returns, and the next call starts its
    ''' loops there.
    ''' </summary>
    Private Sub PrintDocumentDriver_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocumentDriver.PrintPage
        DialogCopies.SetPageUnits(e.Graphics)

        ' ColumnPitch is the distance between the columns in page units.
        Const ColumnsPerPage As Integer = 2
        Const LinesPerColumn As Integer = 54
        Const ColumnPitch As Integer = 350
        Const FirstDriverColPos As Integer = 20
        Const FirstIDColPos As Integer = 210

        ' Layout uses the margin rectangle in the units set by SetPageUnits, and the constants
        ' above are in those same units.
        Dim XLeft As Single = e.MarginBounds.Left
        Dim YTop As Single = e.MarginBounds.Top
        Dim XRight As Single = e.MarginBounds.Right
        Dim YBottom As Single = e.MarginBounds.Bottom
        Dim TmpInt As Integer

        TmpInt = CInt(YTop)
        ' Header: the event name, then the title one header-font height lower, then a rule 3 units
        ' below the title.
        e.Graphics.DrawString(FormMain.mEvent.EventName, PrtFontHeader, Brushes.Black, XLeft, TmpInt)
        e.Graphics.DrawString("Drivers", PrtFontTitle, Brushes.Black, XLeft, TmpInt + PrtFontHeader.Height)

        TmpInt = CInt(YTop) + PrtFontHeader.Height + PrtFontTitle.Height + 3
        e.Graphics.DrawLine(Pens.Black, XLeft, TmpInt, XRight, TmpInt)
        ' The footer rule sits one body-line height above the bottom margin. Footer text and print
        ' time are drawn starting at the bottom margin, with the time 500 units to the right.
        e.Graphics.DrawLine(Pens.Black, XLeft, YBottom - PrtFontBody.Height, XRight, YBottom - PrtFontBody.Height)
        e.Graphics.DrawString("Printed by " & FormMain.Text, PrtFontBody, Brushes.Black, XLeft, YBottom)
        e.Graphics.DrawString(Now.ToString(), PrtFontBody, Brushes.Black, XLeft + 500, YBottom)

        ' Table rows start 20 units below the header rule; row n is drawn at TableTopMargin plus n
        ' times the body font height.
        Dim TableTopMargin As Integer = TmpInt + 20
        Dim TableLeftMargin As Integer = CInt(XLeft)

        Dim dtd As New DataTable
        Dim dtc As DataTable = FormMain.mEvent.GetClassesTable()
        ' Resumes from the saved class index; on the first page DriverListI is 0.
        For k1 As Integer = DriverListI To dtc.Rows.Count - 1

            ' Loads this class's drivers in name order into dtd; their row count is printed in the
            ' class header.
            FormMain.mEvent.FillEntriesByNameOrder(dtd, CInt(dtc.Rows(k1)("id")))

            ' A class header with no room for a driver under it starts the next column or page.
            If DriverListLineNo >= LinesPerColumn Then
                DriverListLineNo = 0
                DriverListColNo += 1
                ' ColNo moving past 1 means both columns of the page are used, so the next page
                ' resumes at this same class.
                If DriverListColNo > ColumnsPerPage - 1 Then
                    DriverListColNo = 0
                    DriverListI = k1
                    e.HasMorePages = True
                    Exit Sub
                End If
            End If
            ' The class header is drawn 8 units above its row so the larger font sits clear of the
            ' first driver. Its x is the column start; column 1 begins 350 units right of the
            ' margin.
            e.Graphics.DrawString("Class " & DriverListRaceNum.ToString & "   " & dtc.Rows(k1)("class_name").ToString & "  (" & dtd.Rows.Count.ToString & ")", PrtFontHeader2, Brushes.Black, TableLeftMargin + DriverListColNo * ColumnPitch, TableTopMargin + (DriverListLineNo * PrtFontBody.Height) - 8)
            DriverListLineNo += 1
            DriverListRaceNum += 1
            ' DriverListK is nonzero only on the page after a break inside this class, so the list
            ' continues from the first driver not yet printed.
            For k2 As Integer = DriverListK To dtd.Rows.Count - 1
                If DriverListLineNo > LinesPerColumn Then
                    DriverListLineNo = 0
                    DriverListColNo += 1
                    If DriverListColNo > ColumnsPerPage - 1 Then
                        DriverListColNo = 0
                        DriverListI = k1
                        DriverListK = k2
                        ' The race number is stepped back so the next page reprints this class's
                        ' header, with the same number and full driver count, before the remaining
                        ' drivers.
                        DriverListRaceNum -= 1
                        e.HasMorePages = True
                        Exit Sub
                    End If
                End If

                ' The driver name is indented 20 units and tp_no is placed 210 units from the
                ' column's left edge.
                e.Graphics.DrawString(dtd.Rows(k2)("driver_name").ToString, PrtFontBody, Brushes.Black, TableLeftMargin + FirstDriverColPos + DriverListColNo * ColumnPitch, TableTopMargin + (DriverListLineNo * PrtFontBody.Height))
                e.Graphics.DrawString(dtd.Rows(k2)("tp_no").ToString, PrtFontBody, Brushes.Black, TableLeftMargin + FirstIDColPos + DriverListColNo * ColumnPitch, TableTopMargin + (DriverListLineNo * PrtFontBody.Height))
                DriverListLineNo += 1
            Next
            ' Leaves a blank line between classes; clearing DriverListK makes the next class start
            ' at its first driver.
            DriverListLineNo += 1
            DriverListK = 0
        Next

    End Sub

    ''' <summary>
    ''' Prints the control practice heat arrangements, then writes them to heatArr_CP.json.
    ''' DriverListJ is reset here too, since this layout resumes by class, heat and driver.
    ''' JsonFileCPGrouping runs only after Print returns because it sets DriverListRaceNum back to 0
    ''' and numbers the races again.
    ''' </summary>
    Private Sub ButtonCPPrint_Click(sender As Object, e As EventArgs) Handles ButtonCPPrint.Click

        If FormMain.DialogCopies.ShowDialog() = DialogResult.Cancel Then Exit Sub
        Cursor.Current = Cursors.WaitCursor

        DriverListLineNo = 0
        DriverListColNo = 0
        DriverListI = 0
        DriverListJ = 0
        DriverListK = 0
        DriverListRaceNum = 1
        With PrintDocumentCPGrouping
            .DocumentName = "Driver List CP"
            .PrinterSettings.Copies = CShort(FormMain.DialogCopies.GetCopies())
            .PrinterSettings.PrinterName = FormMain.DialogCopies.GetPrinterName()
            .Print()
        End With

        JsonFileCPGrouping()

        Cursor.Current = Cursors.Default
        MsgBox("印刷完了")

    End Sub

    ''' <summary>
    ''' Draws one page of control practice heats in GetClassesTable order. Each CP heat from
    ''' FillHeatNames gets a "Race n" header, followed by car number, driver name and tp_no for each
    ''' entry. DriverListI and DriverListJ hold the class and heat to resume at. A heat is not
    ''' split: when it does not fit, it moves whole to the next column or page.
    ''' </summary>
    Private Sub PrintDocumentCPGrouping_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocumentCPGrouping.PrintPage
        DialogCopies.SetPageUnits(e.Graphics)

        Const ColumnsPerPage As Integer = 2
        Const LinesPerColumn As Integer = 54
        Const ColumnPitch As Integer = 350
        Const FirstDriverColPos As Integer = 20
        Const FirstIDColPos As Integer = 210

        Dim XLeft As Single = e.MarginBounds.Left
        Dim YTop As Single = e.MarginBounds.Top
        Dim XRight As Single = e.MarginBounds.Right
        Dim YBottom As Single = e.MarginBounds.Bottom
        Dim TmpInt As Integer

        TmpInt = CInt(YTop)
        e.Graphics.DrawString(FormMain.mEvent.EventName, PrtFontHeader, Brushes.Black, XLeft, TmpInt)
        e.Graphics.DrawString("Control Practice  Heat Arrangements", PrtFontTitle, Brushes.Black, XLeft, TmpInt + PrtFontHeader.Height)

        TmpInt = CInt(YTop) + PrtFontHeader.Height + PrtFontTitle.Height + 3
        e.Graphics.DrawLine(Pens.Black, XLeft, TmpInt, XRight, TmpInt)
        e.Graphics.DrawLine(Pens.Black, XLeft, YBottom - PrtFontBody.Height, XRight, YBottom - PrtFontBody.Height)
        e.Graphics.DrawString("Printed by " & FormMain.Text, PrtFontBody, Brushes.Black, XLeft, YBottom)
        e.Graphics.DrawString(Now.ToString(), PrtFontBody, Brushes.Black, XLeft + 500, YBottom)

        Dim TableTopMargin As Integer = TmpInt + 20
        Dim TableLeftMargin As Integer = CInt(XLeft)

        Dim dtg As New DataTable
        Dim dt As New DataTable
        Dim dtc As DataTable = FormMain.mEvent.GetClassesTable()
        For k1 As Integer = DriverListI To dtc.Rows.Count - 1

            FormMain.mEvent.FillHeatNames(dtg, CInt(dtc.Rows(k1)("id")), CDecoder_Base.RoundCdType.rcCP, False)

            For k2 As Integer = DriverListJ To dtg.Rows.Count - 1
                ' The column is already full before the heat's entries are loaded, so it moves on,
                ' saving class and heat when the page is full.
                If DriverListLineNo > LinesPerColumn - 1 Then
                    DriverListLineNo = 0
                    DriverListColNo += 1
                    If DriverListColNo > ColumnsPerPage - 1 Then
                        DriverListColNo = 0
                        DriverListI = k1
                        DriverListJ = k2
                        e.HasMorePages = True
                        Exit Sub
                    End If
                End If

                FormMain.mEvent.FillEntriesByHeat(dt, CInt(dtc.Rows(k1)("id")), CDecoder_Base.RoundCdType.rcCP, dtg.Rows(k2)("cp_heat").ToString)
                ' Keeps a heat in one column: its header line, its entries and the blank line
                ' after it must all fit. With LineNo 45 and 8 entries, 45 + 8 + 2 = 55 > 54, so
                ' the heat starts at the top of the next column.
                If DriverListLineNo + dt.Rows.Count + 2 > LinesPerColumn Then
                    DriverListLineNo = 0
                    DriverListColNo += 1
                    If DriverListColNo > ColumnsPerPage - 1 Then
                        DriverListColNo = 0
                        DriverListI = k1
                        DriverListJ = k2
                        ' Heats resume from their first entry, so DriverListK is set to 0.
                        DriverListK = 0
                        e.HasMorePages = True
                        Exit Sub
                    End If
                End If

                ' Race numbers run across classes and heats in print order, starting from 1.
                e.Graphics.DrawString("Race " & DriverListRaceNum.ToString & "   " & dtc.Rows(k1)("class_name").ToString & "   " & dtg.Rows(k2)("cp_heat").ToString, PrtFontHeader2, Brushes.Black, TableLeftMargin + DriverListColNo * ColumnPitch, TableTopMargin + (DriverListLineNo * PrtFontBody.Height) - 8)
                DriverListLineNo += 1
                DriverListRaceNum += 1
                For k3 As Integer = DriverListK To dt.Rows.Count - 1

                    ' The car number is 20 units into the column, the name 20 units further, and
                    ' tp_no at 210.
                    e.Graphics.DrawString(dt.Rows(k3)("cp_car_no").ToString, PrtFontBody, Brushes.Black,
                                          TableLeftMargin + FirstDriverColPos + DriverListColNo * ColumnPitch,
                                          TableTopMargin + (DriverListLineNo * PrtFontBody.Height))

                    e.Graphics.DrawString(dt.Rows(k3)("driver_name").ToString, PrtFontBody, Brushes.Black,
                                          TableLeftMargin + FirstDriverColPos + 20 + DriverListColNo * ColumnPitch,
                                          TableTopMargin + (DriverListLineNo * PrtFontBody.Height))

                    e.Graphics.DrawString(dt.Rows(k3)("tp_no").ToString, PrtFontBody, Brushes.Black, TableLeftMargin + FirstIDColPos + DriverListColNo * ColumnPitch, TableTopMargin + (DriverListLineNo * PrtFontBody.Height))

                    DriverListLineNo += 1
                Next
                ' After each heat, the next heat starts at its first entry and one blank line is
                ' left.
                DriverListK = 0
                DriverListLineNo += 1
            Next
            ' The next class starts at its first heat; only the class resumed after a page break
            ' starts at the saved DriverListJ.
            DriverListJ = 0
        Next

    End Sub

    ''' <summary>
    ''' Same sequence as ButtonCPPrint_Click for the qualify round: reset the counters, print
    ''' PrintDocumentQFGrouping, then write heatArr_QF.json.
    ''' </summary>
    Private Sub ButtonQFPrint_Click(sender As Object, e As EventArgs) Handles ButtonQFPrint.Click

        If FormMain.DialogCopies.ShowDialog() = DialogResult.Cancel Then Exit Sub
        Cursor.Current = Cursors.WaitCursor

        DriverListLineNo = 0
        DriverListColNo = 0
        DriverListI = 0
        DriverListJ = 0
        DriverListK = 0
        DriverListRaceNum = 1
        With PrintDocumentQFGrouping
            .DocumentName = "Driver List QF"
            .PrinterSettings.Copies = CShort(FormMain.DialogCopies.GetCopies())
            .PrinterSettings.PrinterName = FormMain.DialogCopies.GetPrinterName()
            .Print()
        End With

        JsonFileQFGrouping()

        Cursor.Current = Cursors.Default
        MsgBox("印刷完了")

    End Sub

    ''' <summary>
    ''' Writes the control practice heats as a JSON file by string building, in the same class and
    ''' heat order and with the same race numbers as the printed CP pages. Event, class, driver and
    ''' team names go through CJson.Serialize and are placed without added quotes. Heat names, tp_no
    ''' and footers are wrapped in literal quotes, and car numbers are written bare.
    ''' </summary>
    Private Sub JsonFileCPGrouping()

        Dim mJsonText As String = ""

        mJsonText &= "{" & vbCrLf
        mJsonText &= "  ""eventName"": " & CJson.Serialize(FormMain.mEvent.EventName) & "," & vbCrLf
        mJsonText &= "  ""roundName"": ""Controle Practice""," & vbCrLf
        mJsonText &= "  ""footer1"": ""Printed by " & FormMain.Text & """," & vbCrLf
        mJsonText &= "  ""footer2"": """ & Now.ToString() & """," & vbCrLf

        Dim dtg As New DataTable
        Dim dt As New DataTable
        Dim dtc As DataTable = FormMain.mEvent.GetClassesTable()

        mJsonText &= "  ""race"": [" & vbCrLf

        ' Starts at 0 and is incremented before each race is written, so the first race gets 1, as
        ' in the printout.
        DriverListRaceNum = 0

        For k1 As Integer = 0 To dtc.Rows.Count - 1

            ' Uses the same round code and heat column (cp_heat) as the CP PrintPage handler.
            FormMain.mEvent.FillHeatNames(dtg, CInt(dtc.Rows(k1)("id")), CDecoder_Base.RoundCdType.rcCP, False)

            For k2 As Integer = 0 To dtg.Rows.Count - 1

                FormMain.mEvent.FillEntriesByHeat(dt, CInt(dtc.Rows(k1)("id")), CDecoder_Base.RoundCdType.rcCP, dtg.Rows(k2)("cp_heat").ToString)

                DriverListRaceNum += 1

                mJsonText &= "    {" & vbCrLf
                mJsonText &= "      ""raceNumber"": " & DriverListRaceNum.ToString & "," & vbCrLf
                mJsonText &= "      ""className"": " & CJson.Serialize(dtc.Rows(k1)("class_name").ToString) & "," & vbCrLf
                mJsonText &= "      ""heatName"": """ & dtg.Rows(k2)("cp_heat").ToString & """," & vbCrLf

                mJsonText &= "      ""drivers"": [" & vbCrLf
                For k3 As Integer = 0 To dt.Rows.Count - 1

                    ' Each driver is one line ending in a comma and vbCrLf.
                    mJsonText &= "        { "
                    mJsonText &= """carNumber"": " & dt.Rows(k3)("cp_car_no").ToString & ","
                    mJsonText &= """name"": " & CJson.Serialize(dt.Rows(k3)("driver_name").ToString) & ","
                    mJsonText &= """team"": " & CJson.Serialize(dt.Rows(k3)("driver_team").ToString) & ","
                    mJsonText &= """id"": """ & dt.Rows(k3)("tp_no").ToString & """"
                    mJsonText &= " }," & vbCrLf
                Next
                ' Cuts the last three characters, which are the comma and the two-character vbCrLf
                ' of the final driver line, then restores the line break. A last line ending in "
                ' }," plus CrLf ends in " }" plus CrLf.
                mJsonText = mJsonText.Substring(0, mJsonText.Length - 3) & vbCrLf  '最終行のコンマ除去

                mJsonText &= "      ]" & vbCrLf
                ' Every race object ends with a comma here; the one after the last race is removed
                ' once the loops end.
                mJsonText &= "    }," & vbCrLf
            Next
        Next
        ' Same trimming for the comma after the last race object, when a heat was written; with none
        ' the "race" array stays empty.
        If DriverListRaceNum > 0 Then mJsonText = mJsonText.Substring(0, mJsonText.Length - 3) & vbCrLf  '最終行のコンマ除去

        mJsonText &= "  ]" & vbCrLf
        mJsonText &= "}" & vbCrLf

        ' JSON ファイル書き込み

        Dim DirName As String = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        ' The output folder is csv under the executable's folder, named by the event ID padded to
        ' four digits, so ID 7 gives 0007. CreateDirectory does nothing when the folder already
        ' exists.
        DirName &= "\csv\" & FormMain.mEvent.EventID.ToString("0000")
        System.IO.Directory.CreateDirectory(DirName)

        ' Passing False for append overwrites any existing file; an extra line break follows the
        ' closing brace.
        My.Computer.FileSystem.WriteAllText(DirName & "\heatArr_CP.json", mJsonText & vbCrLf, False)

    End Sub

    ''' <summary>
    ''' Qualify counterpart of JsonFileCPGrouping, with the same structure and folder. It reads the
    ''' qf_heat and qf_car_no columns, writes roundName Qualify and saves to heatArr_QF.json.
    ''' </summary>
    Private Sub JsonFileQFGrouping()

        Dim mJsonText As String = ""

        mJsonText &= "{" & vbCrLf
        mJsonText &= "  ""eventName"": " & CJson.Serialize(FormMain.mEvent.EventName) & "," & vbCrLf
        mJsonText &= "  ""roundName"": ""Qualify""," & vbCrLf
        mJsonText &= "  ""footer1"": ""Printed by " & FormMain.Text & """," & vbCrLf
        mJsonText &= "  ""footer2"": """ & Now.ToString() & """," & vbCrLf

        Dim dtg As New DataTable
        Dim dt As New DataTable
        Dim dtc As DataTable = FormMain.mEvent.GetClassesTable()

        mJsonText &= "  ""race"": [" & vbCrLf

        DriverListRaceNum = 0

        For k1 As Integer = 0 To dtc.Rows.Count - 1

            FormMain.mEvent.FillHeatNames(dtg, CInt(dtc.Rows(k1)("id")), CDecoder_Base.RoundCdType.rcQF, False)

            For k2 As Integer = 0 To dtg.Rows.Count - 1

                FormMain.mEvent.FillEntriesByHeat(dt, CInt(dtc.Rows(k1)("id")), CDecoder_Base.RoundCdType.rcQF, dtg.Rows(k2)("qf_heat").ToString)

                DriverListRaceNum += 1

                mJsonText &= "    {" & vbCrLf
                mJsonText &= "      ""raceNumber"": " & DriverListRaceNum.ToString & "," & vbCrLf
                mJsonText &= "      ""className"": " & CJson.Serialize(dtc.Rows(k1)("class_name").ToString) & "," & vbCrLf
                mJsonText &= "      ""heatName"": """ & dtg.Rows(k2)("qf_heat").ToString & """," & vbCrLf

                mJsonText &= "      ""drivers"": [" & vbCrLf
                For k3 As Integer = 0 To dt.Rows.Count - 1

                    mJsonText &= "        { "
                    mJsonText &= """carNumber"": " & dt.Rows(k3)("qf_car_no").ToString & ","
                    mJsonText &= """name"": " & CJson.Serialize(dt.Rows(k3)("driver_name").ToString) & ","
                    mJsonText &= """team"": " & CJson.Serialize(dt.Rows(k3)("driver_team").ToString) & ","
                    mJsonText &= """id"": """ & dt.Rows(k3)("tp_no").ToString & """"
                    mJsonText &= " }," & vbCrLf
                Next
                ' Removes the comma after this heat's last driver line, as in the CP version.
                mJsonText = mJsonText.Substring(0, mJsonText.Length - 3) & vbCrLf  '最終行のコンマ除去

                mJsonText &= "      ]" & vbCrLf
                mJsonText &= "    }," & vbCrLf
            Next
        Next
        ' Removes the comma after the last race, when a heat was written.
        If DriverListRaceNum > 0 Then mJsonText = mJsonText.Substring(0, mJsonText.Length - 3) & vbCrLf  '最終行のコンマ除去

        mJsonText &= "  ]" & vbCrLf
        mJsonText &= "}" & vbCrLf

        ' JSON ファイル書き込み

        Dim DirName As String = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        DirName &= "\csv\" & FormMain.mEvent.EventID.ToString("0000")
        System.IO.Directory.CreateDirectory(DirName)

        My.Computer.FileSystem.WriteAllText(DirName & "\heatArr_QF.json", mJsonText & vbCrLf, False)

    End Sub

    ''' <summary>
    ''' Final-round version of the JSON export, reading final_heat and final_car_no and writing
    ''' heatArr_Final.json.
    ''' </summary>
    Private Sub JsonFileFinalGrouping()

        Dim mJsonText As String = ""

        mJsonText &= "{" & vbCrLf
        mJsonText &= "  ""eventName"": " & CJson.Serialize(FormMain.mEvent.EventName) & "," & vbCrLf
        mJsonText &= "  ""roundName"": ""Final""," & vbCrLf
        mJsonText &= "  ""footer1"": ""Printed by " & FormMain.Text & """," & vbCrLf
        mJsonText &= "  ""footer2"": """ & Now.ToString() & """," & vbCrLf

        Dim dtg As New DataTable
        Dim dt As New DataTable
        Dim dtc As DataTable = FormMain.mEvent.GetClassesTable()

        mJsonText &= "  ""race"": [" & vbCrLf

        DriverListRaceNum = 0

        For k1 As Integer = 0 To dtc.Rows.Count - 1

            FormMain.mEvent.FillHeatNames(dtg, CInt(dtc.Rows(k1)("id")), CDecoder_Base.RoundCdType.rcFinal, False)

            ' Heats are walked from the last row of dtg to the first, so within a class the last
            ' heat gets the lowest race number. With heats in rows 0 and 1, row 1 is written
            ' first.
            For k2 As Integer = dtg.Rows.Count - 1 To 0 Step -1

                FormMain.mEvent.FillEntriesByHeat(dt, CInt(dtc.Rows(k1)("id")), CDecoder_Base.RoundCdType.rcFinal, dtg.Rows(k2)("final_heat").ToString)

                DriverListRaceNum += 1

                mJsonText &= "    {" & vbCrLf
                mJsonText &= "      ""raceNumber"": " & DriverListRaceNum.ToString & "," & vbCrLf
                mJsonText &= "      ""className"": " & CJson.Serialize(dtc.Rows(k1)("class_name").ToString) & "," & vbCrLf
                mJsonText &= "      ""heatName"": """ & dtg.Rows(k2)("final_heat").ToString & """," & vbCrLf

                mJsonText &= "      ""drivers"": [" & vbCrLf
                For k3 As Integer = 0 To dt.Rows.Count - 1

                    mJsonText &= "        { "
                    mJsonText &= """carNumber"": " & dt.Rows(k3)("final_car_no").ToString & ","
                    mJsonText &= """name"": " & CJson.Serialize(dt.Rows(k3)("driver_name").ToString) & ","
                    mJsonText &= """team"": " & CJson.Serialize(dt.Rows(k3)("driver_team").ToString) & ","
                    mJsonText &= """id"": """ & dt.Rows(k3)("tp_no").ToString & """"
                    mJsonText &= " }," & vbCrLf
                Next
                ' Removes the trailing comma of the last driver line.
                mJsonText = mJsonText.Substring(0, mJsonText.Length - 3) & vbCrLf  '最終行のコンマ除去

                mJsonText &= "      ]" & vbCrLf
                mJsonText &= "    }," & vbCrLf
            Next
        Next
        ' Removes the comma after the last race, when a heat was written.
        If DriverListRaceNum > 0 Then mJsonText = mJsonText.Substring(0, mJsonText.Length - 3) & vbCrLf  '最終行のコンマ除去

        mJsonText &= "  ]" & vbCrLf
        mJsonText &= "}" & vbCrLf

        ' JSON ファイル書き込み

        Dim DirName As String = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        ' Same folder rule as the CP export: the event ID padded to four digits under csv.
        DirName &= "\csv\" & FormMain.mEvent.EventID.ToString("0000")
        System.IO.Directory.CreateDirectory(DirName)

        My.Computer.FileSystem.WriteAllText(DirName & "\heatArr_Final.json", mJsonText & vbCrLf, False)

    End Sub

    ''' <summary>
    ''' Qualify page handler with the same layout, paging and resume counters as
    ''' PrintDocumentCPGrouping_PrintPage. It reads qf_heat and qf_car_no with round code rcQF.
    ''' </summary>
    Private Sub PrintDocumentQFGrouping_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocumentQFGrouping.PrintPage
        DialogCopies.SetPageUnits(e.Graphics)

        Const ColumnsPerPage As Integer = 2
        Const LinesPerColumn As Integer = 54
        Const ColumnPitch As Integer = 350
        Const FirstDriverColPos As Integer = 20
        Const FirstIDColPos As Integer = 210

        Dim XLeft As Single = e.MarginBounds.Left
        Dim YTop As Single = e.MarginBounds.Top
        Dim XRight As Single = e.MarginBounds.Right
        Dim YBottom As Single = e.MarginBounds.Bottom
        Dim TmpInt As Integer

        TmpInt = CInt(YTop)
        e.Graphics.DrawString(FormMain.mEvent.EventName, PrtFontHeader, Brushes.Black, XLeft, TmpInt)
        e.Graphics.DrawString("Qualify Heat Arrangements", PrtFontTitle, Brushes.Black, XLeft, TmpInt + PrtFontHeader.Height)

        TmpInt = CInt(YTop) + PrtFontHeader.Height + PrtFontTitle.Height + 3
        e.Graphics.DrawLine(Pens.Black, XLeft, TmpInt, XRight, TmpInt)
        e.Graphics.DrawLine(Pens.Black, XLeft, YBottom - PrtFontBody.Height, XRight, YBottom - PrtFontBody.Height)
        e.Graphics.DrawString("Printed by " & FormMain.Text, PrtFontBody, Brushes.Black, XLeft, YBottom)
        e.Graphics.DrawString(Now.ToString(), PrtFontBody, Brushes.Black, XLeft + 500, YBottom)

        Dim TableTopMargin As Integer = TmpInt + 20
        Dim TableLeftMargin As Integer = CInt(XLeft)

        Dim dtg As New DataTable
        Dim dt As New DataTable
        Dim dtc As DataTable = FormMain.mEvent.GetClassesTable()
        For k1 As Integer = DriverListI To dtc.Rows.Count - 1

            FormMain.mEvent.FillHeatNames(dtg, CInt(dtc.Rows(k1)("id")), CDecoder_Base.RoundCdType.rcQF, False)

            For k2 As Integer = DriverListJ To dtg.Rows.Count - 1
                ' Column full before this heat: move to the next column, or save class and heat
                ' and end the page after the second column.
                If DriverListLineNo > LinesPerColumn - 1 Then
                    DriverListLineNo = 0
                    DriverListColNo += 1
                    If DriverListColNo > ColumnsPerPage - 1 Then
                        DriverListColNo = 0
                        DriverListI = k1
                        DriverListJ = k2
                        e.HasMorePages = True
                        Exit Sub
                    End If
                End If

                FormMain.mEvent.FillEntriesByHeat(dt, CInt(dtc.Rows(k1)("id")), CDecoder_Base.RoundCdType.rcQF, dtg.Rows(k2)("qf_heat").ToString)
                ' Whole-heat fit test: the header, the entries and the blank line must fit below
                ' LineNo, or the heat moves to the next column.
                If DriverListLineNo + dt.Rows.Count + 2 > LinesPerColumn Then
                    DriverListLineNo = 0
                    DriverListColNo += 1
                    If DriverListColNo > ColumnsPerPage - 1 Then
                        DriverListColNo = 0
                        DriverListI = k1
                        DriverListJ = k2
                        DriverListK = 0
                        e.HasMorePages = True
                        Exit Sub
                    End If
                End If

                ' The header shows the running race number, class name and qualify heat name, 8
                ' units above its row.
                e.Graphics.DrawString("Race " & DriverListRaceNum.ToString & "   " & dtc.Rows(k1)("class_name").ToString & "   " & dtg.Rows(k2)("qf_heat").ToString, PrtFontHeader2, Brushes.Black, TableLeftMargin + DriverListColNo * ColumnPitch, TableTopMargin + (DriverListLineNo * PrtFontBody.Height) - 8)
                DriverListLineNo += 1
                DriverListRaceNum += 1
                For k3 As Integer = DriverListK To dt.Rows.Count - 1

                    e.Graphics.DrawString(dt.Rows(k3)("qf_car_no").ToString, PrtFontBody, Brushes.Black,
                                          TableLeftMargin + FirstDriverColPos + DriverListColNo * ColumnPitch,
                                          TableTopMargin + (DriverListLineNo * PrtFontBody.Height))

                    e.Graphics.DrawString(dt.Rows(k3)("driver_name").ToString, PrtFontBody, Brushes.Black,
                                          TableLeftMargin + FirstDriverColPos + 20 + DriverListColNo * ColumnPitch,
                                          TableTopMargin + (DriverListLineNo * PrtFontBody.Height))

                    e.Graphics.DrawString(dt.Rows(k3)("tp_no").ToString, PrtFontBody, Brushes.Black, TableLeftMargin + FirstIDColPos + DriverListColNo * ColumnPitch, TableTopMargin + (DriverListLineNo * PrtFontBody.Height))
                    DriverListLineNo += 1
                Next
                ' The next heat starts from its first entry, after one blank line.
                DriverListK = 0
                DriverListLineNo += 1
            Next
            ' The next class starts at its first heat.
            DriverListJ = 0
        Next

    End Sub

#End Region

End Class
