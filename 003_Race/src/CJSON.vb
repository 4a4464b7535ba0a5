''' <summary>
''' Converts an object graph into JSON text. Serialize gives each call its own StringBuilder, and
''' Write picks an encoding from the value's runtime type. Write recurses through WriteObject for
''' dictionaries and WriteArray for other enumerables, and WriteString handles all quoting and
''' escaping.
''' </summary>
Public Module CJson

    Public Function Serialize(pValue As Object) As String
        Dim lSb As New System.Text.StringBuilder()
        Write(lSb, pValue)
        Return lSb.ToString()
    End Function

    Private Sub Write(sb As System.Text.StringBuilder, pValue As Object)
        If pValue Is Nothing OrElse TypeOf pValue Is DBNull Then
            sb.Append("null")
        ElseIf TypeOf pValue Is String Then
            WriteString(sb, CStr(pValue))
        ElseIf TypeOf pValue Is Boolean Then
            sb.Append(If(CBool(pValue), "true", "false"))
        ElseIf TypeOf pValue Is Integer OrElse TypeOf pValue Is Long OrElse TypeOf pValue Is Short OrElse TypeOf pValue Is Byte OrElse
                TypeOf pValue Is UInteger OrElse TypeOf pValue Is ULong OrElse TypeOf pValue Is UShort OrElse TypeOf pValue Is SByte Then
            ' Invariant culture keeps integers free of culture-specific signs or digit grouping,
            ' so -5 is always written as "-5".
            sb.Append(Convert.ToString(pValue, System.Globalization.CultureInfo.InvariantCulture))
        ElseIf TypeOf pValue Is Double OrElse TypeOf pValue Is Single OrElse TypeOf pValue Is Decimal Then
            ' Decimal passes through Double, so digits beyond double precision are lost.
            Dim lD As Double = Convert.ToDouble(pValue)
            ' JSON has no NaN or Infinity, so they are written as null.
            If Double.IsNaN(lD) OrElse Double.IsInfinity(lD) Then
                sb.Append("null")
            Else
                ' "R" round-trips the double, and invariant culture keeps "." as the decimal
                ' point, so 1.5 is never written as "1,5".
                sb.Append(lD.ToString("R", System.Globalization.CultureInfo.InvariantCulture))
            End If
        ElseIf TypeOf pValue Is IDictionary Then
            ' Dictionaries also implement IEnumerable, and so do strings. That is why strings are
            ' tested earlier and dictionaries here, before the generic array branch.
            WriteObject(sb, CType(pValue, IDictionary))
        ElseIf TypeOf pValue Is IEnumerable Then
            WriteArray(sb, CType(pValue, IEnumerable))
        Else
            ' Any other type, such as a Date, is written as its ToString text in quotes rather
            ' than as a JSON structure.
            WriteString(sb, pValue.ToString())
        End If
    End Sub

    Private Sub WriteObject(sb As System.Text.StringBuilder, pDict As IDictionary)
        sb.Append("{")
        Dim lFirst As Boolean = True
        ' Keys become names through ToString, in the dictionary's own enumeration order. Two keys
        ' with the same text produce duplicate names.
        For Each lKvp As DictionaryEntry In pDict
            ' The flag adds commas only between entries, so an empty dictionary yields "{}" and
            ' one entry has no comma.
            If Not lFirst Then sb.Append(",")
            lFirst = False
            WriteString(sb, lKvp.Key.ToString())
            sb.Append(":")
            Write(sb, lKvp.Value)
        Next
        sb.Append("}")
    End Sub

    Private Sub WriteArray(sb As System.Text.StringBuilder, pList As IEnumerable)
        sb.Append("[")
        Dim lFirst As Boolean = True
        For Each lItem As Object In pList
            If Not lFirst Then sb.Append(",")
            lFirst = False
            Write(sb, lItem)
        Next
        sb.Append("]")
    End Sub

    Private Sub WriteString(sb As System.Text.StringBuilder, pStr As String)
        sb.Append("""")
        For Each lChar As Char In pStr
            Select Case lChar
                Case """"c : sb.Append("\""")
                Case "\"c : sb.Append("\\")
                Case ControlChars.Cr : sb.Append("\r")
                Case ControlChars.Lf : sb.Append("\n")
                Case ControlChars.Tab : sb.Append("\t")
                Case Else
                    If lChar < " "c Then
                        sb.Append("\u" & AscW(lChar).ToString("x4"))
                    Else
                        sb.Append(lChar)
                    End If
            End Select
        Next
        sb.Append("""")
    End Sub

End Module
