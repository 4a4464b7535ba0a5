''' <summary>The queries of grouping, heats and running order (CEvent's entry members).</summary>
Partial Public Class CDatabaseRead
End Class

Partial Public Class CDatabaseWrite
End Class
