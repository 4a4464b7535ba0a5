<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormEvent
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed inside Try so that the base class is still disposed in Finally,
        ' even if one component throws while being released.
        Try
            ' When disposing is False, the call comes from the finalizer, so other managed objects
            ' must not be touched. The components field stays Nothing when the designer has placed
            ' no non-control components on the form.
            If disposing AndAlso components IsNot Nothing Then
                ' IContainer.Dispose disposes each component that was added to the container, so
                ' components owned by the form are released along with it. Child controls on the
                ' form are instead released by the base call in Finally.
                components.Dispose()
            End If
        Finally
            ' This line always runs, even after an exception above, so the form's own controls and
            ' window handle are still released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Some controls are Public and others are Friend. Public members can be reached from outside
    ''' the assembly, so making one narrower only compiles if no code outside the assembly uses it.
    ''' </summary>
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Because these fields are declared WithEvents, a handler bound with a Handles clause follows
    ''' the field. Assigning a new control moves the handlers to it, and assigning Nothing detaches
    ''' them from the old one.
    ''' </summary>
    Public WithEvents ComboBoxQf2FinalVPoint As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxQF2FinalGridOrder As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxCp2QFGridOrder As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents ButtonClassEdit As System.Windows.Forms.Button
    Public WithEvents ButtonClassAdd As System.Windows.Forms.Button
    Public WithEvents ComboBoxClass As System.Windows.Forms.ComboBox
    Public WithEvents ButtonEventSelect As System.Windows.Forms.Button
    Public WithEvents TextBoxEventName As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents ComboBoxCPRaceCount As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Each of these fields is Nothing until a control object is assigned to it, so any code that
    ''' reads a member through one before then gets a NullReferenceException.
    ''' </summary>
    Public WithEvents ComboBoxFinalRaceCount As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents ComboBoxQFRaceCount As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents ComboBoxCPRaceMode As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxFinalRaceMode As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxQFRaceMode As System.Windows.Forms.ComboBox
    Public WithEvents TextBoxCpRaceTime As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBoxFinalRaceTimeA and TextBoxFinalRaceTime, declared further down, are separate controls
    ''' whose names differ only by the trailing A. TextBoxFinalDriversA and TextBoxFinalDrivers are
    ''' paired the same way, and mixing them up still compiles.
    ''' </summary>
    Public WithEvents TextBoxFinalRaceTimeA As System.Windows.Forms.TextBox
    Public WithEvents TextBoxQFRaceTime As System.Windows.Forms.TextBox
    Public WithEvents ComboBoxCPStart As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxFinalStart As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxQFStart As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' DataGridViewDriver is one of four separate grid fields; the CP, QF and Final grids are
    ''' declared further down, so a change meant for every driver grid has to be made to each field.
    ''' </summary>
    Public WithEvents DataGridViewDriver As System.Windows.Forms.DataGridView
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents ComboBoxDriverClass As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxCPClass As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxQFClass As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxFinalClass As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxEventDates As System.Windows.Forms.ComboBox
    Public WithEvents TextBoxFirstDay As System.Windows.Forms.TextBox
    Public WithEvents ButtonDriverImport As System.Windows.Forms.Button
    Public WithEvents ButtonDriverPrint As System.Windows.Forms.Button
    Public WithEvents ButtonQFGrouping As System.Windows.Forms.Button
    Public WithEvents ButtonQFPrint As System.Windows.Forms.Button
    Public WithEvents ButtonRACGrouping As System.Windows.Forms.Button
    Public WithEvents ButtonRACPrint As System.Windows.Forms.Button
    ''' <summary>
    ''' Each print job has its own PrintDocument field, so each one raises its own PrintPage events
    ''' and keeps its own page state.
    ''' </summary>
    Friend WithEvents PrintDocumentDriver As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocumentQFGrouping As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocumentFinalGrouping As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' GroupBox8 is Friend while GroupBox2 and GroupBox4 are Public, so it can be reached from code
    ''' in the same assembly but not from other assemblies.
    ''' </summary>
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Public WithEvents ButtonCPGrouping As System.Windows.Forms.Button
    Public WithEvents ButtonCPPrint As System.Windows.Forms.Button
    ''' <summary>
    ''' Declared apart from the other three PrintDocument fields but under the same rule: calling
    ''' Print on it raises PrintPage only on this instance.
    ''' </summary>
    Friend WithEvents PrintDocumentCPGrouping As System.Drawing.Printing.PrintDocument
    Public WithEvents TextBoxFinalRaceTime As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents TextBoxQFDrivers As System.Windows.Forms.TextBox
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents TextBoxCPDrivers As System.Windows.Forms.TextBox
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents TextBoxFinalDrivers As System.Windows.Forms.TextBox
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents TextBoxFinalDriversA As System.Windows.Forms.TextBox
    Public WithEvents ComboBoxCPRaceType As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxFinalRaceType As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxQFRaceType As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' TextBoxNoQF and TextBoxNoQFDriver, like TextBoxNoCP and TextBoxNoCPDriver, are distinct
    ''' controls with near-identical names, so always pick the field by its exact name.
    ''' </summary>
    Public WithEvents TextBoxNoQF As System.Windows.Forms.TextBox
    Public WithEvents TextBoxNoCP As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ButtonDriverDelete is Friend whereas ButtonDriverEdit and ButtonDriverAdd just below are
    ''' Public. Widening it to Public still compiles, but narrowing the other two breaks any outside
    ''' code that uses them.
    ''' </summary>
    Friend WithEvents ButtonDriverDelete As System.Windows.Forms.Button
    Public WithEvents ButtonDriverEdit As System.Windows.Forms.Button
    Public WithEvents ButtonDriverAdd As System.Windows.Forms.Button
    Public WithEvents DataGridViewCPDriver As System.Windows.Forms.DataGridView
    Public WithEvents DataGridViewQFDriver As System.Windows.Forms.DataGridView
    Public WithEvents DataGridViewFinalDriver As System.Windows.Forms.DataGridView
    Public WithEvents TextBoxNoCPDriver As System.Windows.Forms.TextBox
    Public WithEvents TextBoxNoQFDriver As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ButtonEventEdit As System.Windows.Forms.Button
    Public WithEvents ButtonSchedule As System.Windows.Forms.Button
    Public WithEvents ButtonEventAdd As System.Windows.Forms.Button
    Public WithEvents LabelDriverNum As System.Windows.Forms.Label
    Public WithEvents ButtonEventDelete As System.Windows.Forms.Button
    Public WithEvents ButtonHeatEditQF As System.Windows.Forms.Button
    Public WithEvents ButtonClassOrder As System.Windows.Forms.Button
    Public WithEvents ButtonHeatEditCP As System.Windows.Forms.Button
    Public WithEvents ButtonHeatEditFinal As System.Windows.Forms.Button
    Public WithEvents ButtonFinalOrder As System.Windows.Forms.Button
    Public WithEvents ButtonResultSend As System.Windows.Forms.Button
    Public WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents ButtonResultDelete As System.Windows.Forms.Button
    Public WithEvents GroupBoxEntry As System.Windows.Forms.GroupBox
    Public WithEvents ButtonEntryClose As System.Windows.Forms.Button
    Public WithEvents ButtonEntryOpen As System.Windows.Forms.Button
    Public WithEvents ButtonEntryDownLoad As System.Windows.Forms.Button
    Public WithEvents ButtonQFReGrouping As System.Windows.Forms.Button
    ''' <summary>
    ''' From here on the types are written without the System.Windows.Forms prefix, which compiles
    ''' only while that namespace is imported at file or project level. Removing the import breaks
    ''' these lines but not the fully qualified ones above.
    ''' </summary>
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

    'Driver List
    Dim DriverListLineNo As Integer
    ''' <summary>
    ''' Dim at class level declares Private instance fields. Each starts at 0 when the form is
    ''' created and keeps the value a method last stored in it for the life of the form instance, so
    ''' a second run of code that reads them sees the previous run's values unless it resets them
    ''' first.
    ''' </summary>
    Dim DriverListColNo As Integer
    ''' <summary>
    ''' These counters belong to the whole form rather than to one method, so if one routine calls
    ''' another that also uses them, the inner call overwrites the outer one's values.
    ''' </summary>
    Dim DriverListI As Integer
    Dim DriverListJ As Integer
    Dim DriverListK As Integer
    ''' <summary>
    ''' Integer arithmetic in Visual Basic is overflow-checked by default, so taking one of these
    ''' fields past 2,147,483,647 throws OverflowException instead of wrapping around.
    ''' </summary>
    Dim DriverListRaceNum As Integer

End Class
