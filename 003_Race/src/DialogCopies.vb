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
