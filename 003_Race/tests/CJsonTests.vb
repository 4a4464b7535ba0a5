''' <summary>
''' Checks that CJson.Serialize turns one dictionary of text, numbers, Nothing, NaN and a nested
''' list into compact JSON.
''' </summary>
Public Class CJsonTests
    <Fact>
    Public Sub SerializeWritesNestedObjectsArraysAndEscapes()
        Dim vValue As New Dictionary(Of String, Object) From {
            {"name", "A ""quoted"" \ name" & vbTab},
            {"laps", 12},
            {"best", 1.5},
            {"none", Nothing},
            {"nan", Double.NaN},
            {"drivers", New List(Of Object) From {True, "x"}}
        }
        ' Quotes and backslashes gain a backslash, the tab becomes \t, Nothing and NaN both become
        ' null, and keys keep their insertion order.
        Assert.Equal("{""name"":""A \""quoted\"" \\ name\t"",""laps"":12,""best"":1.5,""none"":null,""nan"":null,""drivers"":[true,""x""]}",
                     Race.CJson.Serialize(vValue))
    End Sub
End Class
