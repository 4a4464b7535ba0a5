Imports System.Drawing.Printing

''' <summary>
''' Asks for the printer and the number of copies before a print; Cancel stops the print. Each
''' time it is shown it lists the installed printers again, keeping the last choice or else
''' selecting the default printer.
''' </summary>
Public Class DialogCopies

    Public Function GetCopies() As Integer
        Return CInt(NumericUpDownCopies.Value)
    End Function

    Public Function GetPrinterName() As String
        If ComboBoxPrinter.SelectedIndex = -1 Then Return New PrinterSettings().PrinterName
        Return ComboBoxPrinter.SelectedItem.ToString
    End Function

    ''' <summary>
    ''' Called first in each PrintPage handler; only Mono needs it. Mono's printer graphics draw lines
    ''' in hundredths of an inch but place text in points, so text lands 100/72 times too far right and down and off the
    ''' page. Points scaled by 0.72 put both where the handlers mean them; text prints at 0.72 of its size.
    ''' The graphics is kept from page to page, so the scale is set, not multiplied.
    ''' </summary>
    Public Shared Sub SetPageUnits(pGraphics As Graphics)
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        pGraphics.PageUnit = GraphicsUnit.Point
        pGraphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
    End Sub

    Private Sub UpdatePrinterList()
        Dim vLast As String = GetPrinterName()
        ComboBoxPrinter.Items.Clear()
        For Each vName As String In PrinterSettings.InstalledPrinters
            ComboBoxPrinter.Items.Add(vName)
        Next
        ComboBoxPrinter.SelectedIndex = ComboBoxPrinter.Items.IndexOf(vLast)
        If ComboBoxPrinter.SelectedIndex = -1 AndAlso ComboBoxPrinter.Items.Count > 0 Then
            ComboBoxPrinter.SelectedIndex = Math.Max(0, ComboBoxPrinter.Items.IndexOf(New PrinterSettings().PrinterName))
        End If
    End Sub

    Private Sub DialogCopies_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then UpdatePrinterList()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        DialogResult = DialogResult.OK
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
