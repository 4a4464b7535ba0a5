Imports System.Windows.Forms
Imports TimingBoardHD

Public Class UserControlRaceRowTests
    ''' <summary>
    ''' The form is shown because a control inside a hidden form reports Visible as False. Narrowing
    ''' the row hides LabelDiff below 1358 pixels and LabelGap below 1182, and widening back to 1920
    ''' shows both again.
    ''' </summary>
    <Fact>
    Public Sub DiffHidesBelow1358AndGapBelow1182()
        Using vForm As New Form
            Dim vRow As New UserControlRaceRow
            vForm.Controls.Add(vRow)
            vForm.Show()
            Dim vShown As New List(Of String)
            For Each vWidth In {1920, 1358, 1357, 1182, 1181, 1920}
                vRow.Width = vWidth
                vShown.Add(vWidth & ":" & vRow.Controls("LabelDiff").Visible & "," & vRow.Controls("LabelGap").Visible)
            Next
            Assert.Equal({"1920:True,True", "1358:True,True", "1357:False,True", "1182:False,True", "1181:False,False", "1920:True,True"}, vShown)
        End Using
    End Sub
End Class
