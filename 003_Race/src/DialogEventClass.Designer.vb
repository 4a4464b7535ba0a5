<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogEventClass
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelClassName = New System.Windows.Forms.Label()
        Me.TextBoxClassName = New System.Windows.Forms.TextBox()
        Me.GroupBoxCP = New System.Windows.Forms.GroupBox()
        Me.LabelCPRaceMode = New System.Windows.Forms.Label()
        Me.ComboBoxCPRaceMode = New System.Windows.Forms.ComboBox()
        Me.LabelCPRaceTime = New System.Windows.Forms.Label()
        Me.NumericUpDownCPRaceTime = New System.Windows.Forms.NumericUpDown()
        Me.LabelCPRaceType = New System.Windows.Forms.Label()
        Me.ComboBoxCPRaceType = New System.Windows.Forms.ComboBox()
        Me.LabelCPStartType = New System.Windows.Forms.Label()
        Me.ComboBoxCPStartType = New System.Windows.Forms.ComboBox()
        Me.LabelCPHeatMaxSize = New System.Windows.Forms.Label()
        Me.NumericUpDownCPHeatMaxSize = New System.Windows.Forms.NumericUpDown()
        Me.LabelCPGridOrder = New System.Windows.Forms.Label()
        Me.ComboBoxCPGridOrder = New System.Windows.Forms.ComboBox()
        Me.LabelCPPointNum = New System.Windows.Forms.Label()
        Me.NumericUpDownCPPointNum = New System.Windows.Forms.NumericUpDown()
        Me.GroupBoxQF = New System.Windows.Forms.GroupBox()
        Me.LabelQFRaceMode = New System.Windows.Forms.Label()
        Me.ComboBoxQFRaceMode = New System.Windows.Forms.ComboBox()
        Me.LabelQFRaceTime = New System.Windows.Forms.Label()
        Me.NumericUpDownQFRaceTime = New System.Windows.Forms.NumericUpDown()
        Me.LabelQFRaceType = New System.Windows.Forms.Label()
        Me.ComboBoxQFRaceType = New System.Windows.Forms.ComboBox()
        Me.LabelQFStartType = New System.Windows.Forms.Label()
        Me.ComboBoxQFStartType = New System.Windows.Forms.ComboBox()
        Me.LabelQFHeatMaxSize = New System.Windows.Forms.Label()
        Me.NumericUpDownQFHeatMaxSize = New System.Windows.Forms.NumericUpDown()
        Me.LabelQFGridOrder = New System.Windows.Forms.Label()
        Me.ComboBoxQFGridOrder = New System.Windows.Forms.ComboBox()
        Me.LabelQFPointNum = New System.Windows.Forms.Label()
        Me.NumericUpDownQFPointNum = New System.Windows.Forms.NumericUpDown()
        Me.GroupBoxFinal = New System.Windows.Forms.GroupBox()
        Me.LabelFinalRaceMode = New System.Windows.Forms.Label()
        Me.ComboBoxFinalRaceMode = New System.Windows.Forms.ComboBox()
        Me.LabelFinalRaceTime = New System.Windows.Forms.Label()
        Me.NumericUpDownFinalRaceTime = New System.Windows.Forms.NumericUpDown()
        Me.LabelFinalRaceTimeA = New System.Windows.Forms.Label()
        Me.NumericUpDownFinalRaceTimeA = New System.Windows.Forms.NumericUpDown()
        Me.LabelFinalRaceType = New System.Windows.Forms.Label()
        Me.ComboBoxFinalRaceType = New System.Windows.Forms.ComboBox()
        Me.LabelFinalStartType = New System.Windows.Forms.Label()
        Me.ComboBoxFinalStartType = New System.Windows.Forms.ComboBox()
        Me.LabelFinalHeatMaxSize = New System.Windows.Forms.Label()
        Me.NumericUpDownFinalHeatMaxSize = New System.Windows.Forms.NumericUpDown()
        Me.LabelFinalHeatMaxSizeA = New System.Windows.Forms.Label()
        Me.NumericUpDownFinalHeatMaxSizeA = New System.Windows.Forms.NumericUpDown()
        Me.LabelFinalGridOrder = New System.Windows.Forms.Label()
        Me.ComboBoxFinalGridOrder = New System.Windows.Forms.ComboBox()
        Me.LabelFinalPointNum = New System.Windows.Forms.Label()
        Me.NumericUpDownFinalPointNum = New System.Windows.Forms.NumericUpDown()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.GroupBoxCP.SuspendLayout()
        Me.GroupBoxQF.SuspendLayout()
        Me.GroupBoxFinal.SuspendLayout()
        CType(Me.NumericUpDownCPRaceTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownCPHeatMaxSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownCPPointNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownQFRaceTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownQFHeatMaxSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownQFPointNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownFinalRaceTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownFinalRaceTimeA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownFinalHeatMaxSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownFinalHeatMaxSizeA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownFinalPointNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelClassName
        '
        Me.LabelClassName.AutoSize = True
        Me.LabelClassName.Location = New System.Drawing.Point(12, 15)
        Me.LabelClassName.Name = "LabelClassName"
        Me.LabelClassName.Text = "Class Name"
        Me.LabelClassName.TabIndex = 0
        '
        'TextBoxClassName
        '
        Me.TextBoxClassName.Location = New System.Drawing.Point(90, 12)
        Me.TextBoxClassName.Name = "TextBoxClassName"
        Me.TextBoxClassName.Size = New System.Drawing.Size(250, 19)
        Me.TextBoxClassName.TabIndex = 1
        '
        'GroupBoxCP
        '
        Me.GroupBoxCP.Controls.Add(Me.LabelCPRaceMode)
        Me.GroupBoxCP.Controls.Add(Me.ComboBoxCPRaceMode)
        Me.GroupBoxCP.Controls.Add(Me.LabelCPRaceTime)
        Me.GroupBoxCP.Controls.Add(Me.NumericUpDownCPRaceTime)
        Me.GroupBoxCP.Controls.Add(Me.LabelCPRaceType)
        Me.GroupBoxCP.Controls.Add(Me.ComboBoxCPRaceType)
        Me.GroupBoxCP.Controls.Add(Me.LabelCPStartType)
        Me.GroupBoxCP.Controls.Add(Me.ComboBoxCPStartType)
        Me.GroupBoxCP.Controls.Add(Me.LabelCPHeatMaxSize)
        Me.GroupBoxCP.Controls.Add(Me.NumericUpDownCPHeatMaxSize)
        Me.GroupBoxCP.Controls.Add(Me.LabelCPGridOrder)
        Me.GroupBoxCP.Controls.Add(Me.ComboBoxCPGridOrder)
        Me.GroupBoxCP.Controls.Add(Me.LabelCPPointNum)
        Me.GroupBoxCP.Controls.Add(Me.NumericUpDownCPPointNum)
        Me.GroupBoxCP.Location = New System.Drawing.Point(12, 42)
        Me.GroupBoxCP.Name = "GroupBoxCP"
        Me.GroupBoxCP.Size = New System.Drawing.Size(210, 282)
        Me.GroupBoxCP.Text = "Control Practice"
        Me.GroupBoxCP.TabIndex = 2
        '
        'LabelCPRaceMode
        '
        Me.LabelCPRaceMode.AutoSize = True
        Me.LabelCPRaceMode.Location = New System.Drawing.Point(8, 23)
        Me.LabelCPRaceMode.Name = "LabelCPRaceMode"
        Me.LabelCPRaceMode.Text = "Mode"
        Me.LabelCPRaceMode.TabIndex = 0
        '
        'ComboBoxCPRaceMode
        '
        Me.ComboBoxCPRaceMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCPRaceMode.FormattingEnabled = True
        Me.ComboBoxCPRaceMode.Items.AddRange(New Object() {"Min", "LAP"})
        Me.ComboBoxCPRaceMode.Location = New System.Drawing.Point(80, 20)
        Me.ComboBoxCPRaceMode.Name = "ComboBoxCPRaceMode"
        Me.ComboBoxCPRaceMode.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxCPRaceMode.TabIndex = 1
        '
        'LabelCPRaceTime
        '
        Me.LabelCPRaceTime.AutoSize = True
        Me.LabelCPRaceTime.Location = New System.Drawing.Point(8, 51)
        Me.LabelCPRaceTime.Name = "LabelCPRaceTime"
        Me.LabelCPRaceTime.Text = "Time"
        Me.LabelCPRaceTime.TabIndex = 2
        '
        'NumericUpDownCPRaceTime
        '
        Me.NumericUpDownCPRaceTime.Location = New System.Drawing.Point(80, 48)
        Me.NumericUpDownCPRaceTime.Name = "NumericUpDownCPRaceTime"
        Me.NumericUpDownCPRaceTime.Size = New System.Drawing.Size(70, 19)
        Me.NumericUpDownCPRaceTime.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumericUpDownCPRaceTime.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDownCPRaceTime.TabIndex = 3
        '
        'LabelCPRaceType
        '
        Me.LabelCPRaceType.AutoSize = True
        Me.LabelCPRaceType.Location = New System.Drawing.Point(8, 79)
        Me.LabelCPRaceType.Name = "LabelCPRaceType"
        Me.LabelCPRaceType.Text = "Race Type"
        Me.LabelCPRaceType.TabIndex = 4
        '
        'ComboBoxCPRaceType
        '
        Me.ComboBoxCPRaceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCPRaceType.FormattingEnabled = True
        Me.ComboBoxCPRaceType.Location = New System.Drawing.Point(80, 76)
        Me.ComboBoxCPRaceType.Name = "ComboBoxCPRaceType"
        Me.ComboBoxCPRaceType.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxCPRaceType.TabIndex = 5
        '
        'LabelCPStartType
        '
        Me.LabelCPStartType.AutoSize = True
        Me.LabelCPStartType.Location = New System.Drawing.Point(8, 107)
        Me.LabelCPStartType.Name = "LabelCPStartType"
        Me.LabelCPStartType.Text = "Start"
        Me.LabelCPStartType.TabIndex = 6
        '
        'ComboBoxCPStartType
        '
        Me.ComboBoxCPStartType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCPStartType.FormattingEnabled = True
        Me.ComboBoxCPStartType.Location = New System.Drawing.Point(80, 104)
        Me.ComboBoxCPStartType.Name = "ComboBoxCPStartType"
        Me.ComboBoxCPStartType.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxCPStartType.TabIndex = 7
        '
        'LabelCPHeatMaxSize
        '
        Me.LabelCPHeatMaxSize.AutoSize = True
        Me.LabelCPHeatMaxSize.Location = New System.Drawing.Point(8, 135)
        Me.LabelCPHeatMaxSize.Name = "LabelCPHeatMaxSize"
        Me.LabelCPHeatMaxSize.Text = "Drivers"
        Me.LabelCPHeatMaxSize.TabIndex = 8
        '
        'NumericUpDownCPHeatMaxSize
        '
        Me.NumericUpDownCPHeatMaxSize.Location = New System.Drawing.Point(80, 132)
        Me.NumericUpDownCPHeatMaxSize.Name = "NumericUpDownCPHeatMaxSize"
        Me.NumericUpDownCPHeatMaxSize.Size = New System.Drawing.Size(70, 19)
        Me.NumericUpDownCPHeatMaxSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownCPHeatMaxSize.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDownCPHeatMaxSize.TabIndex = 9
        '
        'LabelCPGridOrder
        '
        Me.LabelCPGridOrder.AutoSize = True
        Me.LabelCPGridOrder.Location = New System.Drawing.Point(8, 163)
        Me.LabelCPGridOrder.Name = "LabelCPGridOrder"
        Me.LabelCPGridOrder.Text = "Grid Order"
        Me.LabelCPGridOrder.TabIndex = 10
        '
        'ComboBoxCPGridOrder
        '
        Me.ComboBoxCPGridOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCPGridOrder.FormattingEnabled = True
        Me.ComboBoxCPGridOrder.Location = New System.Drawing.Point(80, 160)
        Me.ComboBoxCPGridOrder.Name = "ComboBoxCPGridOrder"
        Me.ComboBoxCPGridOrder.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxCPGridOrder.TabIndex = 11
        '
        'LabelCPPointNum
        '
        Me.LabelCPPointNum.AutoSize = True
        Me.LabelCPPointNum.Location = New System.Drawing.Point(8, 191)
        Me.LabelCPPointNum.Name = "LabelCPPointNum"
        Me.LabelCPPointNum.Text = "Points"
        Me.LabelCPPointNum.TabIndex = 12
        '
        'NumericUpDownCPPointNum
        '
        Me.NumericUpDownCPPointNum.Location = New System.Drawing.Point(80, 188)
        Me.NumericUpDownCPPointNum.Name = "NumericUpDownCPPointNum"
        Me.NumericUpDownCPPointNum.Size = New System.Drawing.Size(70, 19)
        Me.NumericUpDownCPPointNum.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumericUpDownCPPointNum.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDownCPPointNum.TabIndex = 13
        '
        'GroupBoxQF
        '
        Me.GroupBoxQF.Controls.Add(Me.LabelQFRaceMode)
        Me.GroupBoxQF.Controls.Add(Me.ComboBoxQFRaceMode)
        Me.GroupBoxQF.Controls.Add(Me.LabelQFRaceTime)
        Me.GroupBoxQF.Controls.Add(Me.NumericUpDownQFRaceTime)
        Me.GroupBoxQF.Controls.Add(Me.LabelQFRaceType)
        Me.GroupBoxQF.Controls.Add(Me.ComboBoxQFRaceType)
        Me.GroupBoxQF.Controls.Add(Me.LabelQFStartType)
        Me.GroupBoxQF.Controls.Add(Me.ComboBoxQFStartType)
        Me.GroupBoxQF.Controls.Add(Me.LabelQFHeatMaxSize)
        Me.GroupBoxQF.Controls.Add(Me.NumericUpDownQFHeatMaxSize)
        Me.GroupBoxQF.Controls.Add(Me.LabelQFGridOrder)
        Me.GroupBoxQF.Controls.Add(Me.ComboBoxQFGridOrder)
        Me.GroupBoxQF.Controls.Add(Me.LabelQFPointNum)
        Me.GroupBoxQF.Controls.Add(Me.NumericUpDownQFPointNum)
        Me.GroupBoxQF.Location = New System.Drawing.Point(228, 42)
        Me.GroupBoxQF.Name = "GroupBoxQF"
        Me.GroupBoxQF.Size = New System.Drawing.Size(210, 282)
        Me.GroupBoxQF.Text = "Qualify"
        Me.GroupBoxQF.TabIndex = 3
        '
        'LabelQFRaceMode
        '
        Me.LabelQFRaceMode.AutoSize = True
        Me.LabelQFRaceMode.Location = New System.Drawing.Point(8, 23)
        Me.LabelQFRaceMode.Name = "LabelQFRaceMode"
        Me.LabelQFRaceMode.Text = "Mode"
        Me.LabelQFRaceMode.TabIndex = 0
        '
        'ComboBoxQFRaceMode
        '
        Me.ComboBoxQFRaceMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxQFRaceMode.FormattingEnabled = True
        Me.ComboBoxQFRaceMode.Items.AddRange(New Object() {"Min", "LAP"})
        Me.ComboBoxQFRaceMode.Location = New System.Drawing.Point(80, 20)
        Me.ComboBoxQFRaceMode.Name = "ComboBoxQFRaceMode"
        Me.ComboBoxQFRaceMode.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxQFRaceMode.TabIndex = 1
        '
        'LabelQFRaceTime
        '
        Me.LabelQFRaceTime.AutoSize = True
        Me.LabelQFRaceTime.Location = New System.Drawing.Point(8, 51)
        Me.LabelQFRaceTime.Name = "LabelQFRaceTime"
        Me.LabelQFRaceTime.Text = "Time"
        Me.LabelQFRaceTime.TabIndex = 2
        '
        'NumericUpDownQFRaceTime
        '
        Me.NumericUpDownQFRaceTime.Location = New System.Drawing.Point(80, 48)
        Me.NumericUpDownQFRaceTime.Name = "NumericUpDownQFRaceTime"
        Me.NumericUpDownQFRaceTime.Size = New System.Drawing.Size(70, 19)
        Me.NumericUpDownQFRaceTime.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumericUpDownQFRaceTime.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDownQFRaceTime.TabIndex = 3
        '
        'LabelQFRaceType
        '
        Me.LabelQFRaceType.AutoSize = True
        Me.LabelQFRaceType.Location = New System.Drawing.Point(8, 79)
        Me.LabelQFRaceType.Name = "LabelQFRaceType"
        Me.LabelQFRaceType.Text = "Race Type"
        Me.LabelQFRaceType.TabIndex = 4
        '
        'ComboBoxQFRaceType
        '
        Me.ComboBoxQFRaceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxQFRaceType.FormattingEnabled = True
        Me.ComboBoxQFRaceType.Location = New System.Drawing.Point(80, 76)
        Me.ComboBoxQFRaceType.Name = "ComboBoxQFRaceType"
        Me.ComboBoxQFRaceType.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxQFRaceType.TabIndex = 5
        '
        'LabelQFStartType
        '
        Me.LabelQFStartType.AutoSize = True
        Me.LabelQFStartType.Location = New System.Drawing.Point(8, 107)
        Me.LabelQFStartType.Name = "LabelQFStartType"
        Me.LabelQFStartType.Text = "Start"
        Me.LabelQFStartType.TabIndex = 6
        '
        'ComboBoxQFStartType
        '
        Me.ComboBoxQFStartType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxQFStartType.FormattingEnabled = True
        Me.ComboBoxQFStartType.Location = New System.Drawing.Point(80, 104)
        Me.ComboBoxQFStartType.Name = "ComboBoxQFStartType"
        Me.ComboBoxQFStartType.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxQFStartType.TabIndex = 7
        '
        'LabelQFHeatMaxSize
        '
        Me.LabelQFHeatMaxSize.AutoSize = True
        Me.LabelQFHeatMaxSize.Location = New System.Drawing.Point(8, 135)
        Me.LabelQFHeatMaxSize.Name = "LabelQFHeatMaxSize"
        Me.LabelQFHeatMaxSize.Text = "Drivers"
        Me.LabelQFHeatMaxSize.TabIndex = 8
        '
        'NumericUpDownQFHeatMaxSize
        '
        Me.NumericUpDownQFHeatMaxSize.Location = New System.Drawing.Point(80, 132)
        Me.NumericUpDownQFHeatMaxSize.Name = "NumericUpDownQFHeatMaxSize"
        Me.NumericUpDownQFHeatMaxSize.Size = New System.Drawing.Size(70, 19)
        Me.NumericUpDownQFHeatMaxSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownQFHeatMaxSize.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDownQFHeatMaxSize.TabIndex = 9
        '
        'LabelQFGridOrder
        '
        Me.LabelQFGridOrder.AutoSize = True
        Me.LabelQFGridOrder.Location = New System.Drawing.Point(8, 163)
        Me.LabelQFGridOrder.Name = "LabelQFGridOrder"
        Me.LabelQFGridOrder.Text = "Grid Order"
        Me.LabelQFGridOrder.TabIndex = 10
        '
        'ComboBoxQFGridOrder
        '
        Me.ComboBoxQFGridOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxQFGridOrder.FormattingEnabled = True
        Me.ComboBoxQFGridOrder.Location = New System.Drawing.Point(80, 160)
        Me.ComboBoxQFGridOrder.Name = "ComboBoxQFGridOrder"
        Me.ComboBoxQFGridOrder.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxQFGridOrder.TabIndex = 11
        '
        'LabelQFPointNum
        '
        Me.LabelQFPointNum.AutoSize = True
        Me.LabelQFPointNum.Location = New System.Drawing.Point(8, 191)
        Me.LabelQFPointNum.Name = "LabelQFPointNum"
        Me.LabelQFPointNum.Text = "Points"
        Me.LabelQFPointNum.TabIndex = 12
        '
        'NumericUpDownQFPointNum
        '
        Me.NumericUpDownQFPointNum.Location = New System.Drawing.Point(80, 188)
        Me.NumericUpDownQFPointNum.Name = "NumericUpDownQFPointNum"
        Me.NumericUpDownQFPointNum.Size = New System.Drawing.Size(70, 19)
        Me.NumericUpDownQFPointNum.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumericUpDownQFPointNum.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDownQFPointNum.TabIndex = 13
        '
        'GroupBoxFinal
        '
        Me.GroupBoxFinal.Controls.Add(Me.LabelFinalRaceMode)
        Me.GroupBoxFinal.Controls.Add(Me.ComboBoxFinalRaceMode)
        Me.GroupBoxFinal.Controls.Add(Me.LabelFinalRaceTime)
        Me.GroupBoxFinal.Controls.Add(Me.NumericUpDownFinalRaceTime)
        Me.GroupBoxFinal.Controls.Add(Me.LabelFinalRaceTimeA)
        Me.GroupBoxFinal.Controls.Add(Me.NumericUpDownFinalRaceTimeA)
        Me.GroupBoxFinal.Controls.Add(Me.LabelFinalRaceType)
        Me.GroupBoxFinal.Controls.Add(Me.ComboBoxFinalRaceType)
        Me.GroupBoxFinal.Controls.Add(Me.LabelFinalStartType)
        Me.GroupBoxFinal.Controls.Add(Me.ComboBoxFinalStartType)
        Me.GroupBoxFinal.Controls.Add(Me.LabelFinalHeatMaxSize)
        Me.GroupBoxFinal.Controls.Add(Me.NumericUpDownFinalHeatMaxSize)
        Me.GroupBoxFinal.Controls.Add(Me.LabelFinalHeatMaxSizeA)
        Me.GroupBoxFinal.Controls.Add(Me.NumericUpDownFinalHeatMaxSizeA)
        Me.GroupBoxFinal.Controls.Add(Me.LabelFinalGridOrder)
        Me.GroupBoxFinal.Controls.Add(Me.ComboBoxFinalGridOrder)
        Me.GroupBoxFinal.Controls.Add(Me.LabelFinalPointNum)
        Me.GroupBoxFinal.Controls.Add(Me.NumericUpDownFinalPointNum)
        Me.GroupBoxFinal.Location = New System.Drawing.Point(444, 42)
        Me.GroupBoxFinal.Name = "GroupBoxFinal"
        Me.GroupBoxFinal.Size = New System.Drawing.Size(210, 282)
        Me.GroupBoxFinal.Text = "Final"
        Me.GroupBoxFinal.TabIndex = 4
        '
        'LabelFinalRaceMode
        '
        Me.LabelFinalRaceMode.AutoSize = True
        Me.LabelFinalRaceMode.Location = New System.Drawing.Point(8, 23)
        Me.LabelFinalRaceMode.Name = "LabelFinalRaceMode"
        Me.LabelFinalRaceMode.Text = "Mode"
        Me.LabelFinalRaceMode.TabIndex = 0
        '
        'ComboBoxFinalRaceMode
        '
        Me.ComboBoxFinalRaceMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFinalRaceMode.FormattingEnabled = True
        Me.ComboBoxFinalRaceMode.Items.AddRange(New Object() {"Min", "LAP"})
        Me.ComboBoxFinalRaceMode.Location = New System.Drawing.Point(80, 20)
        Me.ComboBoxFinalRaceMode.Name = "ComboBoxFinalRaceMode"
        Me.ComboBoxFinalRaceMode.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxFinalRaceMode.TabIndex = 1
        '
        'LabelFinalRaceTime
        '
        Me.LabelFinalRaceTime.AutoSize = True
        Me.LabelFinalRaceTime.Location = New System.Drawing.Point(8, 51)
        Me.LabelFinalRaceTime.Name = "LabelFinalRaceTime"
        Me.LabelFinalRaceTime.Text = "Time"
        Me.LabelFinalRaceTime.TabIndex = 2
        '
        'NumericUpDownFinalRaceTime
        '
        Me.NumericUpDownFinalRaceTime.Location = New System.Drawing.Point(80, 48)
        Me.NumericUpDownFinalRaceTime.Name = "NumericUpDownFinalRaceTime"
        Me.NumericUpDownFinalRaceTime.Size = New System.Drawing.Size(70, 19)
        Me.NumericUpDownFinalRaceTime.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumericUpDownFinalRaceTime.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDownFinalRaceTime.TabIndex = 3
        '
        'LabelFinalRaceTimeA
        '
        Me.LabelFinalRaceTimeA.AutoSize = True
        Me.LabelFinalRaceTimeA.Location = New System.Drawing.Point(8, 79)
        Me.LabelFinalRaceTimeA.Name = "LabelFinalRaceTimeA"
        Me.LabelFinalRaceTimeA.Text = "Time (A)"
        Me.LabelFinalRaceTimeA.TabIndex = 4
        '
        'NumericUpDownFinalRaceTimeA
        '
        Me.NumericUpDownFinalRaceTimeA.Location = New System.Drawing.Point(80, 76)
        Me.NumericUpDownFinalRaceTimeA.Name = "NumericUpDownFinalRaceTimeA"
        Me.NumericUpDownFinalRaceTimeA.Size = New System.Drawing.Size(70, 19)
        Me.NumericUpDownFinalRaceTimeA.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumericUpDownFinalRaceTimeA.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDownFinalRaceTimeA.TabIndex = 5
        '
        'LabelFinalRaceType
        '
        Me.LabelFinalRaceType.AutoSize = True
        Me.LabelFinalRaceType.Location = New System.Drawing.Point(8, 107)
        Me.LabelFinalRaceType.Name = "LabelFinalRaceType"
        Me.LabelFinalRaceType.Text = "Race Type"
        Me.LabelFinalRaceType.TabIndex = 6
        '
        'ComboBoxFinalRaceType
        '
        Me.ComboBoxFinalRaceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFinalRaceType.FormattingEnabled = True
        Me.ComboBoxFinalRaceType.Location = New System.Drawing.Point(80, 104)
        Me.ComboBoxFinalRaceType.Name = "ComboBoxFinalRaceType"
        Me.ComboBoxFinalRaceType.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxFinalRaceType.TabIndex = 7
        '
        'LabelFinalStartType
        '
        Me.LabelFinalStartType.AutoSize = True
        Me.LabelFinalStartType.Location = New System.Drawing.Point(8, 135)
        Me.LabelFinalStartType.Name = "LabelFinalStartType"
        Me.LabelFinalStartType.Text = "Start"
        Me.LabelFinalStartType.TabIndex = 8
        '
        'ComboBoxFinalStartType
        '
        Me.ComboBoxFinalStartType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFinalStartType.FormattingEnabled = True
        Me.ComboBoxFinalStartType.Location = New System.Drawing.Point(80, 132)
        Me.ComboBoxFinalStartType.Name = "ComboBoxFinalStartType"
        Me.ComboBoxFinalStartType.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxFinalStartType.TabIndex = 9
        '
        'LabelFinalHeatMaxSize
        '
        Me.LabelFinalHeatMaxSize.AutoSize = True
        Me.LabelFinalHeatMaxSize.Location = New System.Drawing.Point(8, 163)
        Me.LabelFinalHeatMaxSize.Name = "LabelFinalHeatMaxSize"
        Me.LabelFinalHeatMaxSize.Text = "Drivers"
        Me.LabelFinalHeatMaxSize.TabIndex = 10
        '
        'NumericUpDownFinalHeatMaxSize
        '
        Me.NumericUpDownFinalHeatMaxSize.Location = New System.Drawing.Point(80, 160)
        Me.NumericUpDownFinalHeatMaxSize.Name = "NumericUpDownFinalHeatMaxSize"
        Me.NumericUpDownFinalHeatMaxSize.Size = New System.Drawing.Size(70, 19)
        Me.NumericUpDownFinalHeatMaxSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownFinalHeatMaxSize.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDownFinalHeatMaxSize.TabIndex = 11
        '
        'LabelFinalHeatMaxSizeA
        '
        Me.LabelFinalHeatMaxSizeA.AutoSize = True
        Me.LabelFinalHeatMaxSizeA.Location = New System.Drawing.Point(8, 191)
        Me.LabelFinalHeatMaxSizeA.Name = "LabelFinalHeatMaxSizeA"
        Me.LabelFinalHeatMaxSizeA.Text = "Drivers (A)"
        Me.LabelFinalHeatMaxSizeA.TabIndex = 12
        '
        'NumericUpDownFinalHeatMaxSizeA
        '
        Me.NumericUpDownFinalHeatMaxSizeA.Location = New System.Drawing.Point(80, 188)
        Me.NumericUpDownFinalHeatMaxSizeA.Name = "NumericUpDownFinalHeatMaxSizeA"
        Me.NumericUpDownFinalHeatMaxSizeA.Size = New System.Drawing.Size(70, 19)
        Me.NumericUpDownFinalHeatMaxSizeA.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownFinalHeatMaxSizeA.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDownFinalHeatMaxSizeA.TabIndex = 13
        '
        'LabelFinalGridOrder
        '
        Me.LabelFinalGridOrder.AutoSize = True
        Me.LabelFinalGridOrder.Location = New System.Drawing.Point(8, 219)
        Me.LabelFinalGridOrder.Name = "LabelFinalGridOrder"
        Me.LabelFinalGridOrder.Text = "Grid Order"
        Me.LabelFinalGridOrder.TabIndex = 14
        '
        'ComboBoxFinalGridOrder
        '
        Me.ComboBoxFinalGridOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFinalGridOrder.FormattingEnabled = True
        Me.ComboBoxFinalGridOrder.Location = New System.Drawing.Point(80, 216)
        Me.ComboBoxFinalGridOrder.Name = "ComboBoxFinalGridOrder"
        Me.ComboBoxFinalGridOrder.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxFinalGridOrder.TabIndex = 15
        '
        'LabelFinalPointNum
        '
        Me.LabelFinalPointNum.AutoSize = True
        Me.LabelFinalPointNum.Location = New System.Drawing.Point(8, 247)
        Me.LabelFinalPointNum.Name = "LabelFinalPointNum"
        Me.LabelFinalPointNum.Text = "Points"
        Me.LabelFinalPointNum.TabIndex = 16
        '
        'NumericUpDownFinalPointNum
        '
        Me.NumericUpDownFinalPointNum.Location = New System.Drawing.Point(80, 244)
        Me.NumericUpDownFinalPointNum.Name = "NumericUpDownFinalPointNum"
        Me.NumericUpDownFinalPointNum.Size = New System.Drawing.Size(70, 19)
        Me.NumericUpDownFinalPointNum.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumericUpDownFinalPointNum.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDownFinalPointNum.TabIndex = 17
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(498, 334)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        Me.ButtonOK.TabIndex = 5
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(579, 334)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.TabIndex = 6
        '
        'DialogEventClass
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(666, 369)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBoxFinal)
        Me.Controls.Add(Me.GroupBoxQF)
        Me.Controls.Add(Me.GroupBoxCP)
        Me.Controls.Add(Me.TextBoxClassName)
        Me.Controls.Add(Me.LabelClassName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogEventClass"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Class"
        CType(Me.NumericUpDownCPRaceTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownCPHeatMaxSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownCPPointNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownQFRaceTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownQFHeatMaxSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownQFPointNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownFinalRaceTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownFinalRaceTimeA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownFinalHeatMaxSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownFinalHeatMaxSizeA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownFinalPointNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxCP.ResumeLayout(False)
        Me.GroupBoxCP.PerformLayout()
        Me.GroupBoxQF.ResumeLayout(False)
        Me.GroupBoxQF.PerformLayout()
        Me.GroupBoxFinal.ResumeLayout(False)
        Me.GroupBoxFinal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelClassName As System.Windows.Forms.Label
    Friend WithEvents TextBoxClassName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxCP As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCPRaceMode As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCPRaceMode As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCPRaceTime As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownCPRaceTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelCPRaceType As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCPRaceType As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCPStartType As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCPStartType As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCPHeatMaxSize As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownCPHeatMaxSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelCPGridOrder As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCPGridOrder As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCPPointNum As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownCPPointNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBoxQF As System.Windows.Forms.GroupBox
    Friend WithEvents LabelQFRaceMode As System.Windows.Forms.Label
    Friend WithEvents ComboBoxQFRaceMode As System.Windows.Forms.ComboBox
    Friend WithEvents LabelQFRaceTime As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownQFRaceTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelQFRaceType As System.Windows.Forms.Label
    Friend WithEvents ComboBoxQFRaceType As System.Windows.Forms.ComboBox
    Friend WithEvents LabelQFStartType As System.Windows.Forms.Label
    Friend WithEvents ComboBoxQFStartType As System.Windows.Forms.ComboBox
    Friend WithEvents LabelQFHeatMaxSize As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownQFHeatMaxSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelQFGridOrder As System.Windows.Forms.Label
    Friend WithEvents ComboBoxQFGridOrder As System.Windows.Forms.ComboBox
    Friend WithEvents LabelQFPointNum As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownQFPointNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBoxFinal As System.Windows.Forms.GroupBox
    Friend WithEvents LabelFinalRaceMode As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFinalRaceMode As System.Windows.Forms.ComboBox
    Friend WithEvents LabelFinalRaceTime As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownFinalRaceTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelFinalRaceTimeA As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownFinalRaceTimeA As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelFinalRaceType As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFinalRaceType As System.Windows.Forms.ComboBox
    Friend WithEvents LabelFinalStartType As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFinalStartType As System.Windows.Forms.ComboBox
    Friend WithEvents LabelFinalHeatMaxSize As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownFinalHeatMaxSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelFinalHeatMaxSizeA As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownFinalHeatMaxSizeA As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelFinalGridOrder As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFinalGridOrder As System.Windows.Forms.ComboBox
    Friend WithEvents LabelFinalPointNum As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownFinalPointNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
