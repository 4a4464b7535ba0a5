Partial Class FormEvent
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPageClass As TabPage
    Friend WithEvents TabPageDriver As TabPage
    Friend WithEvents TabPageCP As TabPage
    Friend WithEvents TabPageQF As TabPage
    Friend WithEvents TabPageFinal As TabPage
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TabPageEvent As TabPage
    Friend WithEvents Label1 As Label
    Friend WithEvents ButtonClassDelete As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents GroupBox6 As GroupBox
End Class
