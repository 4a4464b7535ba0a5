Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    'メモ： 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。    
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.LabelBestLap10 = New System.Windows.Forms.Label()
        Me.LabelRaceTime10 = New System.Windows.Forms.Label()
        Me.LabelLap10 = New System.Windows.Forms.Label()
        Me.LabelName10 = New System.Windows.Forms.Label()
        Me.LabelNo10 = New System.Windows.Forms.Label()
        Me.LabelBestLap9 = New System.Windows.Forms.Label()
        Me.LabelRaceTime9 = New System.Windows.Forms.Label()
        Me.LabelLap9 = New System.Windows.Forms.Label()
        Me.LabelName9 = New System.Windows.Forms.Label()
        Me.LabelNo9 = New System.Windows.Forms.Label()
        Me.LabelBestLap8 = New System.Windows.Forms.Label()
        Me.LabelRaceTime8 = New System.Windows.Forms.Label()
        Me.LabelLap8 = New System.Windows.Forms.Label()
        Me.LabelName8 = New System.Windows.Forms.Label()
        Me.LabelNo8 = New System.Windows.Forms.Label()
        Me.LabelBestLap7 = New System.Windows.Forms.Label()
        Me.LabelRaceTime7 = New System.Windows.Forms.Label()
        Me.LabelLap7 = New System.Windows.Forms.Label()
        Me.LabelName7 = New System.Windows.Forms.Label()
        Me.LabelNo7 = New System.Windows.Forms.Label()
        Me.LabelBestLap6 = New System.Windows.Forms.Label()
        Me.LabelRaceTime6 = New System.Windows.Forms.Label()
        Me.LabelLap6 = New System.Windows.Forms.Label()
        Me.LabelName6 = New System.Windows.Forms.Label()
        Me.LabelNo6 = New System.Windows.Forms.Label()
        Me.LabelBestLap5 = New System.Windows.Forms.Label()
        Me.LabelRaceTime5 = New System.Windows.Forms.Label()
        Me.LabelLap5 = New System.Windows.Forms.Label()
        Me.LabelName5 = New System.Windows.Forms.Label()
        Me.LabelNo5 = New System.Windows.Forms.Label()
        Me.TimerUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.LabelBestLap4 = New System.Windows.Forms.Label()
        Me.LabelRaceTime4 = New System.Windows.Forms.Label()
        Me.LabelLap4 = New System.Windows.Forms.Label()
        Me.LabelName4 = New System.Windows.Forms.Label()
        Me.LabelClass = New System.Windows.Forms.Label()
        Me.LabelResultType = New System.Windows.Forms.Label()
        Me.LabelNo4 = New System.Windows.Forms.Label()
        Me.LabelLap3 = New System.Windows.Forms.Label()
        Me.LabelName3 = New System.Windows.Forms.Label()
        Me.LabelNo3 = New System.Windows.Forms.Label()
        Me.LabelBestLap1 = New System.Windows.Forms.Label()
        Me.LabelRaceTime1 = New System.Windows.Forms.Label()
        Me.LabelBestLap3 = New System.Windows.Forms.Label()
        Me.LabelRaceTime3 = New System.Windows.Forms.Label()
        Me.LabelLap1 = New System.Windows.Forms.Label()
        Me.LabelName1 = New System.Windows.Forms.Label()
        Me.LabelNo1 = New System.Windows.Forms.Label()
        Me.LabelBestLap2 = New System.Windows.Forms.Label()
        Me.LabelRaceTime2 = New System.Windows.Forms.Label()
        Me.LabelLap2 = New System.Windows.Forms.Label()
        Me.LabelName2 = New System.Windows.Forms.Label()
        Me.LabelNo2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBoxEventName = New System.Windows.Forms.GroupBox()
        Me.LabelTeam10 = New System.Windows.Forms.Label()
        Me.LabelTeam9 = New System.Windows.Forms.Label()
        Me.LabelTeam8 = New System.Windows.Forms.Label()
        Me.LabelTeam7 = New System.Windows.Forms.Label()
        Me.LabelTeam6 = New System.Windows.Forms.Label()
        Me.LabelTeam5 = New System.Windows.Forms.Label()
        Me.LabelTeam4 = New System.Windows.Forms.Label()
        Me.LabelTeam3 = New System.Windows.Forms.Label()
        Me.LabelTeam1 = New System.Windows.Forms.Label()
        Me.LabelTeam2 = New System.Windows.Forms.Label()
        Me.LabelTeam20 = New System.Windows.Forms.Label()
        Me.LabelTeam19 = New System.Windows.Forms.Label()
        Me.LabelTeam18 = New System.Windows.Forms.Label()
        Me.LabelTeam17 = New System.Windows.Forms.Label()
        Me.LabelTeam16 = New System.Windows.Forms.Label()
        Me.LabelTeam15 = New System.Windows.Forms.Label()
        Me.LabelTeam14 = New System.Windows.Forms.Label()
        Me.LabelTeam13 = New System.Windows.Forms.Label()
        Me.LabelTeam11 = New System.Windows.Forms.Label()
        Me.LabelTeam12 = New System.Windows.Forms.Label()
        Me.LabelRaceTime20 = New System.Windows.Forms.Label()
        Me.LabelLap20 = New System.Windows.Forms.Label()
        Me.LabelName20 = New System.Windows.Forms.Label()
        Me.LabelNo20 = New System.Windows.Forms.Label()
        Me.LabelRaceTime19 = New System.Windows.Forms.Label()
        Me.LabelLap19 = New System.Windows.Forms.Label()
        Me.LabelName19 = New System.Windows.Forms.Label()
        Me.LabelNo19 = New System.Windows.Forms.Label()
        Me.LabelRaceTime18 = New System.Windows.Forms.Label()
        Me.LabelLap18 = New System.Windows.Forms.Label()
        Me.LabelName18 = New System.Windows.Forms.Label()
        Me.LabelNo18 = New System.Windows.Forms.Label()
        Me.LabelRaceTime17 = New System.Windows.Forms.Label()
        Me.LabelLap17 = New System.Windows.Forms.Label()
        Me.LabelName17 = New System.Windows.Forms.Label()
        Me.LabelNo17 = New System.Windows.Forms.Label()
        Me.LabelRaceTime16 = New System.Windows.Forms.Label()
        Me.LabelLap16 = New System.Windows.Forms.Label()
        Me.LabelName16 = New System.Windows.Forms.Label()
        Me.LabelNo16 = New System.Windows.Forms.Label()
        Me.LabelRaceTime15 = New System.Windows.Forms.Label()
        Me.LabelLap15 = New System.Windows.Forms.Label()
        Me.LabelName15 = New System.Windows.Forms.Label()
        Me.LabelNo15 = New System.Windows.Forms.Label()
        Me.LabelRaceTime14 = New System.Windows.Forms.Label()
        Me.LabelLap14 = New System.Windows.Forms.Label()
        Me.LabelName14 = New System.Windows.Forms.Label()
        Me.LabelNo14 = New System.Windows.Forms.Label()
        Me.LabelLap13 = New System.Windows.Forms.Label()
        Me.LabelName13 = New System.Windows.Forms.Label()
        Me.LabelNo13 = New System.Windows.Forms.Label()
        Me.LabelRaceTime11 = New System.Windows.Forms.Label()
        Me.LabelRaceTime13 = New System.Windows.Forms.Label()
        Me.LabelLap11 = New System.Windows.Forms.Label()
        Me.LabelName11 = New System.Windows.Forms.Label()
        Me.LabelNo11 = New System.Windows.Forms.Label()
        Me.LabelRaceTime12 = New System.Windows.Forms.Label()
        Me.LabelLap12 = New System.Windows.Forms.Label()
        Me.LabelName12 = New System.Windows.Forms.Label()
        Me.LabelNo12 = New System.Windows.Forms.Label()
        Me.LabelBestLap20 = New System.Windows.Forms.Label()
        Me.LabelBestLap19 = New System.Windows.Forms.Label()
        Me.LabelBestLap18 = New System.Windows.Forms.Label()
        Me.LabelBestLap17 = New System.Windows.Forms.Label()
        Me.LabelBestLap16 = New System.Windows.Forms.Label()
        Me.LabelBestLap15 = New System.Windows.Forms.Label()
        Me.LabelBestLap14 = New System.Windows.Forms.Label()
        Me.LabelBestLap11 = New System.Windows.Forms.Label()
        Me.LabelBestLap13 = New System.Windows.Forms.Label()
        Me.LabelBestLap12 = New System.Windows.Forms.Label()
        Me.LabelBestLap25 = New System.Windows.Forms.Label()
        Me.LabelBestLap24 = New System.Windows.Forms.Label()
        Me.LabelBestLap23 = New System.Windows.Forms.Label()
        Me.LabelBestLap22 = New System.Windows.Forms.Label()
        Me.LabelBestLap21 = New System.Windows.Forms.Label()
        Me.LabelTeam25 = New System.Windows.Forms.Label()
        Me.LabelTeam24 = New System.Windows.Forms.Label()
        Me.LabelTeam23 = New System.Windows.Forms.Label()
        Me.LabelTeam22 = New System.Windows.Forms.Label()
        Me.LabelTeam21 = New System.Windows.Forms.Label()
        Me.LabelRaceTime25 = New System.Windows.Forms.Label()
        Me.LabelLap25 = New System.Windows.Forms.Label()
        Me.LabelName25 = New System.Windows.Forms.Label()
        Me.LabelNo25 = New System.Windows.Forms.Label()
        Me.LabelRaceTime24 = New System.Windows.Forms.Label()
        Me.LabelLap24 = New System.Windows.Forms.Label()
        Me.LabelName24 = New System.Windows.Forms.Label()
        Me.LabelNo24 = New System.Windows.Forms.Label()
        Me.LabelRaceTime23 = New System.Windows.Forms.Label()
        Me.LabelLap23 = New System.Windows.Forms.Label()
        Me.LabelName23 = New System.Windows.Forms.Label()
        Me.LabelNo23 = New System.Windows.Forms.Label()
        Me.LabelRaceTime22 = New System.Windows.Forms.Label()
        Me.LabelLap22 = New System.Windows.Forms.Label()
        Me.LabelName22 = New System.Windows.Forms.Label()
        Me.LabelNo22 = New System.Windows.Forms.Label()
        Me.LabelRaceTime21 = New System.Windows.Forms.Label()
        Me.LabelLap21 = New System.Windows.Forms.Label()
        Me.LabelName21 = New System.Windows.Forms.Label()
        Me.LabelNo21 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.GroupBoxEventName.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelBestLap10
        '
        Me.LabelBestLap10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap10.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap10.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap10.Location = New System.Drawing.Point(862, 479)
        Me.LabelBestLap10.Name = "LabelBestLap10"
        Me.LabelBestLap10.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap10.TabIndex = 203
        Me.LabelBestLap10.Text = "999.999"
        Me.LabelBestLap10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime10
        '
        Me.LabelRaceTime10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime10.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime10.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime10.Location = New System.Drawing.Point(695, 479)
        Me.LabelRaceTime10.Name = "LabelRaceTime10"
        Me.LabelRaceTime10.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime10.TabIndex = 202
        Me.LabelRaceTime10.Text = "00:00.000"
        Me.LabelRaceTime10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap10
        '
        Me.LabelLap10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap10.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap10.ForeColor = System.Drawing.Color.White
        Me.LabelLap10.Location = New System.Drawing.Point(604, 479)
        Me.LabelLap10.Name = "LabelLap10"
        Me.LabelLap10.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap10.TabIndex = 201
        Me.LabelLap10.Text = "000L"
        Me.LabelLap10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName10
        '
        Me.LabelName10.AutoEllipsis = True
        Me.LabelName10.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName10.ForeColor = System.Drawing.Color.White
        Me.LabelName10.Location = New System.Drawing.Point(98, 479)
        Me.LabelName10.Name = "LabelName10"
        Me.LabelName10.Size = New System.Drawing.Size(350, 35)
        Me.LabelName10.TabIndex = 200
        Me.LabelName10.Text = "Name HOGE"
        '
        'LabelNo10
        '
        Me.LabelNo10.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo10.ForeColor = System.Drawing.Color.White
        Me.LabelNo10.Location = New System.Drawing.Point(4, 479)
        Me.LabelNo10.Name = "LabelNo10"
        Me.LabelNo10.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo10.TabIndex = 199
        Me.LabelNo10.Text = "00"
        Me.LabelNo10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap9
        '
        Me.LabelBestLap9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap9.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelBestLap9.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap9.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap9.Location = New System.Drawing.Point(862, 444)
        Me.LabelBestLap9.Name = "LabelBestLap9"
        Me.LabelBestLap9.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap9.TabIndex = 197
        Me.LabelBestLap9.Text = "999.999"
        Me.LabelBestLap9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime9
        '
        Me.LabelRaceTime9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime9.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelRaceTime9.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime9.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime9.Location = New System.Drawing.Point(695, 444)
        Me.LabelRaceTime9.Name = "LabelRaceTime9"
        Me.LabelRaceTime9.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime9.TabIndex = 196
        Me.LabelRaceTime9.Text = "00:00.000"
        Me.LabelRaceTime9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap9
        '
        Me.LabelLap9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap9.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelLap9.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap9.ForeColor = System.Drawing.Color.White
        Me.LabelLap9.Location = New System.Drawing.Point(604, 444)
        Me.LabelLap9.Name = "LabelLap9"
        Me.LabelLap9.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap9.TabIndex = 195
        Me.LabelLap9.Text = "000L"
        Me.LabelLap9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName9
        '
        Me.LabelName9.AutoEllipsis = True
        Me.LabelName9.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelName9.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName9.ForeColor = System.Drawing.Color.White
        Me.LabelName9.Location = New System.Drawing.Point(98, 444)
        Me.LabelName9.Name = "LabelName9"
        Me.LabelName9.Size = New System.Drawing.Size(350, 35)
        Me.LabelName9.TabIndex = 194
        Me.LabelName9.Text = "Name HOGE"
        '
        'LabelNo9
        '
        Me.LabelNo9.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelNo9.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo9.ForeColor = System.Drawing.Color.White
        Me.LabelNo9.Location = New System.Drawing.Point(4, 444)
        Me.LabelNo9.Name = "LabelNo9"
        Me.LabelNo9.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo9.TabIndex = 193
        Me.LabelNo9.Text = "00"
        Me.LabelNo9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap8
        '
        Me.LabelBestLap8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap8.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap8.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap8.Location = New System.Drawing.Point(862, 409)
        Me.LabelBestLap8.Name = "LabelBestLap8"
        Me.LabelBestLap8.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap8.TabIndex = 191
        Me.LabelBestLap8.Text = "999.999"
        Me.LabelBestLap8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime8
        '
        Me.LabelRaceTime8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime8.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime8.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime8.Location = New System.Drawing.Point(695, 409)
        Me.LabelRaceTime8.Name = "LabelRaceTime8"
        Me.LabelRaceTime8.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime8.TabIndex = 190
        Me.LabelRaceTime8.Text = "00:00.000"
        Me.LabelRaceTime8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap8
        '
        Me.LabelLap8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap8.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap8.ForeColor = System.Drawing.Color.White
        Me.LabelLap8.Location = New System.Drawing.Point(604, 409)
        Me.LabelLap8.Name = "LabelLap8"
        Me.LabelLap8.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap8.TabIndex = 189
        Me.LabelLap8.Text = "000L"
        Me.LabelLap8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName8
        '
        Me.LabelName8.AutoEllipsis = True
        Me.LabelName8.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName8.ForeColor = System.Drawing.Color.White
        Me.LabelName8.Location = New System.Drawing.Point(98, 409)
        Me.LabelName8.Name = "LabelName8"
        Me.LabelName8.Size = New System.Drawing.Size(350, 35)
        Me.LabelName8.TabIndex = 188
        Me.LabelName8.Text = "Name HOGE"
        '
        'LabelNo8
        '
        Me.LabelNo8.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo8.ForeColor = System.Drawing.Color.White
        Me.LabelNo8.Location = New System.Drawing.Point(4, 409)
        Me.LabelNo8.Name = "LabelNo8"
        Me.LabelNo8.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo8.TabIndex = 187
        Me.LabelNo8.Text = "00"
        Me.LabelNo8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap7
        '
        Me.LabelBestLap7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap7.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelBestLap7.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap7.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap7.Location = New System.Drawing.Point(862, 374)
        Me.LabelBestLap7.Name = "LabelBestLap7"
        Me.LabelBestLap7.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap7.TabIndex = 185
        Me.LabelBestLap7.Text = "999.999"
        Me.LabelBestLap7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime7
        '
        Me.LabelRaceTime7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime7.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelRaceTime7.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime7.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime7.Location = New System.Drawing.Point(695, 374)
        Me.LabelRaceTime7.Name = "LabelRaceTime7"
        Me.LabelRaceTime7.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime7.TabIndex = 184
        Me.LabelRaceTime7.Text = "00:00.000"
        Me.LabelRaceTime7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap7
        '
        Me.LabelLap7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap7.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelLap7.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap7.ForeColor = System.Drawing.Color.White
        Me.LabelLap7.Location = New System.Drawing.Point(604, 374)
        Me.LabelLap7.Name = "LabelLap7"
        Me.LabelLap7.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap7.TabIndex = 183
        Me.LabelLap7.Text = "000L"
        Me.LabelLap7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName7
        '
        Me.LabelName7.AutoEllipsis = True
        Me.LabelName7.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelName7.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName7.ForeColor = System.Drawing.Color.White
        Me.LabelName7.Location = New System.Drawing.Point(98, 374)
        Me.LabelName7.Name = "LabelName7"
        Me.LabelName7.Size = New System.Drawing.Size(350, 35)
        Me.LabelName7.TabIndex = 182
        Me.LabelName7.Text = "Name HOGE"
        '
        'LabelNo7
        '
        Me.LabelNo7.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelNo7.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo7.ForeColor = System.Drawing.Color.White
        Me.LabelNo7.Location = New System.Drawing.Point(4, 374)
        Me.LabelNo7.Name = "LabelNo7"
        Me.LabelNo7.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo7.TabIndex = 181
        Me.LabelNo7.Text = "00"
        Me.LabelNo7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap6
        '
        Me.LabelBestLap6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap6.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap6.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap6.Location = New System.Drawing.Point(862, 339)
        Me.LabelBestLap6.Name = "LabelBestLap6"
        Me.LabelBestLap6.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap6.TabIndex = 179
        Me.LabelBestLap6.Text = "999.999"
        Me.LabelBestLap6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime6
        '
        Me.LabelRaceTime6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime6.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime6.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime6.Location = New System.Drawing.Point(695, 339)
        Me.LabelRaceTime6.Name = "LabelRaceTime6"
        Me.LabelRaceTime6.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime6.TabIndex = 178
        Me.LabelRaceTime6.Text = "00:00.000"
        Me.LabelRaceTime6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap6
        '
        Me.LabelLap6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap6.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap6.ForeColor = System.Drawing.Color.White
        Me.LabelLap6.Location = New System.Drawing.Point(604, 339)
        Me.LabelLap6.Name = "LabelLap6"
        Me.LabelLap6.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap6.TabIndex = 177
        Me.LabelLap6.Text = "000L"
        Me.LabelLap6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName6
        '
        Me.LabelName6.AutoEllipsis = True
        Me.LabelName6.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName6.ForeColor = System.Drawing.Color.White
        Me.LabelName6.Location = New System.Drawing.Point(98, 339)
        Me.LabelName6.Name = "LabelName6"
        Me.LabelName6.Size = New System.Drawing.Size(350, 35)
        Me.LabelName6.TabIndex = 176
        Me.LabelName6.Text = "Name HOGE"
        '
        'LabelNo6
        '
        Me.LabelNo6.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo6.ForeColor = System.Drawing.Color.White
        Me.LabelNo6.Location = New System.Drawing.Point(4, 339)
        Me.LabelNo6.Name = "LabelNo6"
        Me.LabelNo6.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo6.TabIndex = 175
        Me.LabelNo6.Text = "00"
        Me.LabelNo6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap5
        '
        Me.LabelBestLap5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap5.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelBestLap5.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap5.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap5.Location = New System.Drawing.Point(862, 304)
        Me.LabelBestLap5.Name = "LabelBestLap5"
        Me.LabelBestLap5.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap5.TabIndex = 173
        Me.LabelBestLap5.Text = "999.999"
        Me.LabelBestLap5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime5
        '
        Me.LabelRaceTime5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime5.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelRaceTime5.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime5.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime5.Location = New System.Drawing.Point(695, 304)
        Me.LabelRaceTime5.Name = "LabelRaceTime5"
        Me.LabelRaceTime5.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime5.TabIndex = 172
        Me.LabelRaceTime5.Text = "00:00.000"
        Me.LabelRaceTime5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap5
        '
        Me.LabelLap5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap5.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelLap5.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap5.ForeColor = System.Drawing.Color.White
        Me.LabelLap5.Location = New System.Drawing.Point(604, 304)
        Me.LabelLap5.Name = "LabelLap5"
        Me.LabelLap5.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap5.TabIndex = 171
        Me.LabelLap5.Text = "000L"
        Me.LabelLap5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName5
        '
        Me.LabelName5.AutoEllipsis = True
        Me.LabelName5.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelName5.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName5.ForeColor = System.Drawing.Color.White
        Me.LabelName5.Location = New System.Drawing.Point(98, 304)
        Me.LabelName5.Name = "LabelName5"
        Me.LabelName5.Size = New System.Drawing.Size(350, 35)
        Me.LabelName5.TabIndex = 170
        Me.LabelName5.Text = "Name HOGE"
        '
        'LabelNo5
        '
        Me.LabelNo5.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelNo5.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo5.ForeColor = System.Drawing.Color.White
        Me.LabelNo5.Location = New System.Drawing.Point(4, 304)
        Me.LabelNo5.Name = "LabelNo5"
        Me.LabelNo5.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo5.TabIndex = 169
        Me.LabelNo5.Text = "00"
        Me.LabelNo5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TimerUpdate
        '
        Me.TimerUpdate.Enabled = True
        Me.TimerUpdate.Interval = 3000
        '
        'LabelBestLap4
        '
        Me.LabelBestLap4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap4.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap4.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap4.Location = New System.Drawing.Point(862, 269)
        Me.LabelBestLap4.Name = "LabelBestLap4"
        Me.LabelBestLap4.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap4.TabIndex = 167
        Me.LabelBestLap4.Text = "999.999"
        Me.LabelBestLap4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime4
        '
        Me.LabelRaceTime4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime4.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime4.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime4.Location = New System.Drawing.Point(695, 269)
        Me.LabelRaceTime4.Name = "LabelRaceTime4"
        Me.LabelRaceTime4.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime4.TabIndex = 166
        Me.LabelRaceTime4.Text = "00:00.000"
        Me.LabelRaceTime4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap4
        '
        Me.LabelLap4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap4.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap4.ForeColor = System.Drawing.Color.White
        Me.LabelLap4.Location = New System.Drawing.Point(604, 269)
        Me.LabelLap4.Name = "LabelLap4"
        Me.LabelLap4.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap4.TabIndex = 165
        Me.LabelLap4.Text = "000L"
        Me.LabelLap4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName4
        '
        Me.LabelName4.AutoEllipsis = True
        Me.LabelName4.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName4.ForeColor = System.Drawing.Color.White
        Me.LabelName4.Location = New System.Drawing.Point(98, 269)
        Me.LabelName4.Name = "LabelName4"
        Me.LabelName4.Size = New System.Drawing.Size(350, 35)
        Me.LabelName4.TabIndex = 164
        Me.LabelName4.Text = "Name HOGE"
        '
        'LabelClass
        '
        Me.LabelClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelClass.AutoEllipsis = True
        Me.LabelClass.Font = New System.Drawing.Font("Meiryo UI", 39.7!, System.Drawing.FontStyle.Bold)
        Me.LabelClass.Location = New System.Drawing.Point(6, 44)
        Me.LabelClass.Name = "LabelClass"
        Me.LabelClass.Size = New System.Drawing.Size(588, 67)
        Me.LabelClass.TabIndex = 70
        Me.LabelClass.Text = "Class Name"
        Me.LabelClass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelResultType
        '
        Me.LabelResultType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelResultType.AutoEllipsis = True
        Me.LabelResultType.Font = New System.Drawing.Font("Meiryo UI", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelResultType.Location = New System.Drawing.Point(587, 44)
        Me.LabelResultType.Name = "LabelResultType"
        Me.LabelResultType.Size = New System.Drawing.Size(391, 67)
        Me.LabelResultType.TabIndex = 69
        Me.LabelResultType.Text = "Result Type"
        Me.LabelResultType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelNo4
        '
        Me.LabelNo4.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo4.ForeColor = System.Drawing.Color.White
        Me.LabelNo4.Location = New System.Drawing.Point(4, 269)
        Me.LabelNo4.Name = "LabelNo4"
        Me.LabelNo4.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo4.TabIndex = 163
        Me.LabelNo4.Text = "00"
        Me.LabelNo4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap3
        '
        Me.LabelLap3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap3.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelLap3.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap3.ForeColor = System.Drawing.Color.White
        Me.LabelLap3.Location = New System.Drawing.Point(604, 234)
        Me.LabelLap3.Name = "LabelLap3"
        Me.LabelLap3.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap3.TabIndex = 159
        Me.LabelLap3.Text = "000L"
        Me.LabelLap3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName3
        '
        Me.LabelName3.AutoEllipsis = True
        Me.LabelName3.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelName3.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName3.ForeColor = System.Drawing.Color.White
        Me.LabelName3.Location = New System.Drawing.Point(98, 234)
        Me.LabelName3.Name = "LabelName3"
        Me.LabelName3.Size = New System.Drawing.Size(350, 35)
        Me.LabelName3.TabIndex = 158
        Me.LabelName3.Text = "Name HOGE"
        '
        'LabelNo3
        '
        Me.LabelNo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelNo3.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo3.ForeColor = System.Drawing.Color.White
        Me.LabelNo3.Location = New System.Drawing.Point(4, 234)
        Me.LabelNo3.Name = "LabelNo3"
        Me.LabelNo3.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo3.TabIndex = 157
        Me.LabelNo3.Text = "00"
        Me.LabelNo3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap1
        '
        Me.LabelBestLap1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap1.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelBestLap1.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap1.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap1.Location = New System.Drawing.Point(862, 164)
        Me.LabelBestLap1.Name = "LabelBestLap1"
        Me.LabelBestLap1.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap1.TabIndex = 155
        Me.LabelBestLap1.Text = "999.999"
        Me.LabelBestLap1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime1
        '
        Me.LabelRaceTime1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime1.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelRaceTime1.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime1.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime1.Location = New System.Drawing.Point(695, 164)
        Me.LabelRaceTime1.Name = "LabelRaceTime1"
        Me.LabelRaceTime1.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime1.TabIndex = 154
        Me.LabelRaceTime1.Text = "00:00.000"
        Me.LabelRaceTime1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap3
        '
        Me.LabelBestLap3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap3.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelBestLap3.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap3.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap3.Location = New System.Drawing.Point(862, 234)
        Me.LabelBestLap3.Name = "LabelBestLap3"
        Me.LabelBestLap3.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap3.TabIndex = 161
        Me.LabelBestLap3.Text = "999.999"
        Me.LabelBestLap3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime3
        '
        Me.LabelRaceTime3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime3.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelRaceTime3.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime3.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime3.Location = New System.Drawing.Point(695, 234)
        Me.LabelRaceTime3.Name = "LabelRaceTime3"
        Me.LabelRaceTime3.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime3.TabIndex = 160
        Me.LabelRaceTime3.Text = "00:00.000"
        Me.LabelRaceTime3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap1
        '
        Me.LabelLap1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap1.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelLap1.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap1.ForeColor = System.Drawing.Color.White
        Me.LabelLap1.Location = New System.Drawing.Point(604, 164)
        Me.LabelLap1.Name = "LabelLap1"
        Me.LabelLap1.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap1.TabIndex = 153
        Me.LabelLap1.Text = "000L"
        Me.LabelLap1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName1
        '
        Me.LabelName1.AutoEllipsis = True
        Me.LabelName1.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelName1.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName1.ForeColor = System.Drawing.Color.White
        Me.LabelName1.Location = New System.Drawing.Point(98, 164)
        Me.LabelName1.Name = "LabelName1"
        Me.LabelName1.Size = New System.Drawing.Size(350, 35)
        Me.LabelName1.TabIndex = 152
        Me.LabelName1.Text = "Name HOGE"
        '
        'LabelNo1
        '
        Me.LabelNo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelNo1.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo1.ForeColor = System.Drawing.Color.White
        Me.LabelNo1.Location = New System.Drawing.Point(4, 164)
        Me.LabelNo1.Name = "LabelNo1"
        Me.LabelNo1.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo1.TabIndex = 151
        Me.LabelNo1.Text = "00"
        Me.LabelNo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap2
        '
        Me.LabelBestLap2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap2.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap2.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap2.Location = New System.Drawing.Point(862, 199)
        Me.LabelBestLap2.Name = "LabelBestLap2"
        Me.LabelBestLap2.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap2.TabIndex = 149
        Me.LabelBestLap2.Text = "999.999"
        Me.LabelBestLap2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime2
        '
        Me.LabelRaceTime2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime2.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime2.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime2.Location = New System.Drawing.Point(695, 199)
        Me.LabelRaceTime2.Name = "LabelRaceTime2"
        Me.LabelRaceTime2.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime2.TabIndex = 148
        Me.LabelRaceTime2.Text = "00:00.000"
        Me.LabelRaceTime2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap2
        '
        Me.LabelLap2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap2.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap2.ForeColor = System.Drawing.Color.White
        Me.LabelLap2.Location = New System.Drawing.Point(604, 199)
        Me.LabelLap2.Name = "LabelLap2"
        Me.LabelLap2.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap2.TabIndex = 147
        Me.LabelLap2.Text = "000L"
        Me.LabelLap2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName2
        '
        Me.LabelName2.AutoEllipsis = True
        Me.LabelName2.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName2.ForeColor = System.Drawing.Color.White
        Me.LabelName2.Location = New System.Drawing.Point(98, 199)
        Me.LabelName2.Name = "LabelName2"
        Me.LabelName2.Size = New System.Drawing.Size(350, 35)
        Me.LabelName2.TabIndex = 146
        Me.LabelName2.Text = "Name HOGE"
        '
        'LabelNo2
        '
        Me.LabelNo2.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo2.ForeColor = System.Drawing.Color.White
        Me.LabelNo2.Location = New System.Drawing.Point(4, 199)
        Me.LabelNo2.Name = "LabelNo2"
        Me.LabelNo2.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo2.TabIndex = 145
        Me.LabelNo2.Text = "00"
        Me.LabelNo2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(35, 139)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 20)
        Me.Label6.TabIndex = 143
        Me.Label6.Text = "Pos"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(892, 139)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 20)
        Me.Label4.TabIndex = 141
        Me.Label4.Text = "Best Lap"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(724, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 20)
        Me.Label3.TabIndex = 140
        Me.Label3.Text = "Race Time"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(632, 139)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 20)
        Me.Label2.TabIndex = 139
        Me.Label2.Text = "Laps"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(244, 139)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 20)
        Me.Label1.TabIndex = 138
        Me.Label1.Text = "Name"
        '
        'GroupBoxEventName
        '
        Me.GroupBoxEventName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxEventName.Controls.Add(Me.LabelClass)
        Me.GroupBoxEventName.Controls.Add(Me.LabelResultType)
        Me.GroupBoxEventName.Font = New System.Drawing.Font("Meiryo UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBoxEventName.ForeColor = System.Drawing.Color.White
        Me.GroupBoxEventName.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxEventName.Name = "GroupBoxEventName"
        Me.GroupBoxEventName.Size = New System.Drawing.Size(984, 118)
        Me.GroupBoxEventName.TabIndex = 137
        Me.GroupBoxEventName.TabStop = False
        Me.GroupBoxEventName.Text = "Event Name"
        '
        'LabelTeam10
        '
        Me.LabelTeam10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam10.AutoEllipsis = True
        Me.LabelTeam10.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam10.ForeColor = System.Drawing.Color.White
        Me.LabelTeam10.Location = New System.Drawing.Point(454, 479)
        Me.LabelTeam10.Name = "LabelTeam10"
        Me.LabelTeam10.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam10.TabIndex = 213
        Me.LabelTeam10.Text = "Team HOGE / hoge"
        '
        'LabelTeam9
        '
        Me.LabelTeam9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam9.AutoEllipsis = True
        Me.LabelTeam9.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelTeam9.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam9.ForeColor = System.Drawing.Color.White
        Me.LabelTeam9.Location = New System.Drawing.Point(454, 444)
        Me.LabelTeam9.Name = "LabelTeam9"
        Me.LabelTeam9.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam9.TabIndex = 212
        Me.LabelTeam9.Text = "Team HOGE / hoge"
        '
        'LabelTeam8
        '
        Me.LabelTeam8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam8.AutoEllipsis = True
        Me.LabelTeam8.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam8.ForeColor = System.Drawing.Color.White
        Me.LabelTeam8.Location = New System.Drawing.Point(454, 409)
        Me.LabelTeam8.Name = "LabelTeam8"
        Me.LabelTeam8.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam8.TabIndex = 211
        Me.LabelTeam8.Text = "Team HOGE / hoge"
        '
        'LabelTeam7
        '
        Me.LabelTeam7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam7.AutoEllipsis = True
        Me.LabelTeam7.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelTeam7.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam7.ForeColor = System.Drawing.Color.White
        Me.LabelTeam7.Location = New System.Drawing.Point(454, 374)
        Me.LabelTeam7.Name = "LabelTeam7"
        Me.LabelTeam7.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam7.TabIndex = 210
        Me.LabelTeam7.Text = "Team HOGE / hoge"
        '
        'LabelTeam6
        '
        Me.LabelTeam6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam6.AutoEllipsis = True
        Me.LabelTeam6.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam6.ForeColor = System.Drawing.Color.White
        Me.LabelTeam6.Location = New System.Drawing.Point(454, 339)
        Me.LabelTeam6.Name = "LabelTeam6"
        Me.LabelTeam6.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam6.TabIndex = 209
        Me.LabelTeam6.Text = "Team HOGE / hoge"
        '
        'LabelTeam5
        '
        Me.LabelTeam5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam5.AutoEllipsis = True
        Me.LabelTeam5.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelTeam5.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam5.ForeColor = System.Drawing.Color.White
        Me.LabelTeam5.Location = New System.Drawing.Point(454, 304)
        Me.LabelTeam5.Name = "LabelTeam5"
        Me.LabelTeam5.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam5.TabIndex = 208
        Me.LabelTeam5.Text = "Team HOGE / hoge"
        '
        'LabelTeam4
        '
        Me.LabelTeam4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam4.AutoEllipsis = True
        Me.LabelTeam4.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam4.ForeColor = System.Drawing.Color.White
        Me.LabelTeam4.Location = New System.Drawing.Point(454, 269)
        Me.LabelTeam4.Name = "LabelTeam4"
        Me.LabelTeam4.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam4.TabIndex = 207
        Me.LabelTeam4.Text = "Team HOGE / hoge"
        '
        'LabelTeam3
        '
        Me.LabelTeam3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam3.AutoEllipsis = True
        Me.LabelTeam3.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelTeam3.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam3.ForeColor = System.Drawing.Color.White
        Me.LabelTeam3.Location = New System.Drawing.Point(454, 234)
        Me.LabelTeam3.Name = "LabelTeam3"
        Me.LabelTeam3.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam3.TabIndex = 206
        Me.LabelTeam3.Text = "Team HOGE / hoge"
        '
        'LabelTeam1
        '
        Me.LabelTeam1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam1.AutoEllipsis = True
        Me.LabelTeam1.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelTeam1.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam1.ForeColor = System.Drawing.Color.White
        Me.LabelTeam1.Location = New System.Drawing.Point(454, 164)
        Me.LabelTeam1.Name = "LabelTeam1"
        Me.LabelTeam1.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam1.TabIndex = 205
        Me.LabelTeam1.Text = "Team HOGE / hoge"
        '
        'LabelTeam2
        '
        Me.LabelTeam2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam2.AutoEllipsis = True
        Me.LabelTeam2.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam2.ForeColor = System.Drawing.Color.White
        Me.LabelTeam2.Location = New System.Drawing.Point(454, 199)
        Me.LabelTeam2.Name = "LabelTeam2"
        Me.LabelTeam2.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam2.TabIndex = 204
        Me.LabelTeam2.Text = "Team HOGE / hoge"
        '
        'LabelTeam20
        '
        Me.LabelTeam20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam20.AutoEllipsis = True
        Me.LabelTeam20.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam20.ForeColor = System.Drawing.Color.White
        Me.LabelTeam20.Location = New System.Drawing.Point(454, 829)
        Me.LabelTeam20.Name = "LabelTeam20"
        Me.LabelTeam20.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam20.TabIndex = 263
        Me.LabelTeam20.Text = "Team HOGE / hoge"
        '
        'LabelTeam19
        '
        Me.LabelTeam19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam19.AutoEllipsis = True
        Me.LabelTeam19.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelTeam19.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam19.ForeColor = System.Drawing.Color.White
        Me.LabelTeam19.Location = New System.Drawing.Point(454, 794)
        Me.LabelTeam19.Name = "LabelTeam19"
        Me.LabelTeam19.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam19.TabIndex = 262
        Me.LabelTeam19.Text = "Team HOGE / hoge"
        '
        'LabelTeam18
        '
        Me.LabelTeam18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam18.AutoEllipsis = True
        Me.LabelTeam18.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam18.ForeColor = System.Drawing.Color.White
        Me.LabelTeam18.Location = New System.Drawing.Point(454, 759)
        Me.LabelTeam18.Name = "LabelTeam18"
        Me.LabelTeam18.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam18.TabIndex = 261
        Me.LabelTeam18.Text = "Team HOGE / hoge"
        '
        'LabelTeam17
        '
        Me.LabelTeam17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam17.AutoEllipsis = True
        Me.LabelTeam17.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelTeam17.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam17.ForeColor = System.Drawing.Color.White
        Me.LabelTeam17.Location = New System.Drawing.Point(454, 724)
        Me.LabelTeam17.Name = "LabelTeam17"
        Me.LabelTeam17.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam17.TabIndex = 260
        Me.LabelTeam17.Text = "Team HOGE / hoge"
        '
        'LabelTeam16
        '
        Me.LabelTeam16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam16.AutoEllipsis = True
        Me.LabelTeam16.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam16.ForeColor = System.Drawing.Color.White
        Me.LabelTeam16.Location = New System.Drawing.Point(454, 689)
        Me.LabelTeam16.Name = "LabelTeam16"
        Me.LabelTeam16.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam16.TabIndex = 259
        Me.LabelTeam16.Text = "Team HOGE / hoge"
        '
        'LabelTeam15
        '
        Me.LabelTeam15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam15.AutoEllipsis = True
        Me.LabelTeam15.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelTeam15.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam15.ForeColor = System.Drawing.Color.White
        Me.LabelTeam15.Location = New System.Drawing.Point(454, 654)
        Me.LabelTeam15.Name = "LabelTeam15"
        Me.LabelTeam15.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam15.TabIndex = 258
        Me.LabelTeam15.Text = "Team HOGE / hoge"
        '
        'LabelTeam14
        '
        Me.LabelTeam14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam14.AutoEllipsis = True
        Me.LabelTeam14.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam14.ForeColor = System.Drawing.Color.White
        Me.LabelTeam14.Location = New System.Drawing.Point(454, 619)
        Me.LabelTeam14.Name = "LabelTeam14"
        Me.LabelTeam14.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam14.TabIndex = 257
        Me.LabelTeam14.Text = "Team HOGE / hoge"
        '
        'LabelTeam13
        '
        Me.LabelTeam13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam13.AutoEllipsis = True
        Me.LabelTeam13.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelTeam13.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam13.ForeColor = System.Drawing.Color.White
        Me.LabelTeam13.Location = New System.Drawing.Point(454, 584)
        Me.LabelTeam13.Name = "LabelTeam13"
        Me.LabelTeam13.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam13.TabIndex = 256
        Me.LabelTeam13.Text = "Team HOGE / hoge"
        '
        'LabelTeam11
        '
        Me.LabelTeam11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam11.AutoEllipsis = True
        Me.LabelTeam11.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelTeam11.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam11.ForeColor = System.Drawing.Color.White
        Me.LabelTeam11.Location = New System.Drawing.Point(454, 514)
        Me.LabelTeam11.Name = "LabelTeam11"
        Me.LabelTeam11.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam11.TabIndex = 255
        Me.LabelTeam11.Text = "Team HOGE / hoge"
        '
        'LabelTeam12
        '
        Me.LabelTeam12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam12.AutoEllipsis = True
        Me.LabelTeam12.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam12.ForeColor = System.Drawing.Color.White
        Me.LabelTeam12.Location = New System.Drawing.Point(454, 549)
        Me.LabelTeam12.Name = "LabelTeam12"
        Me.LabelTeam12.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam12.TabIndex = 254
        Me.LabelTeam12.Text = "Team HOGE / hoge"
        '
        'LabelRaceTime20
        '
        Me.LabelRaceTime20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime20.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime20.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime20.Location = New System.Drawing.Point(695, 829)
        Me.LabelRaceTime20.Name = "LabelRaceTime20"
        Me.LabelRaceTime20.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime20.TabIndex = 253
        Me.LabelRaceTime20.Text = "00:00.000"
        Me.LabelRaceTime20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap20
        '
        Me.LabelLap20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap20.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap20.ForeColor = System.Drawing.Color.White
        Me.LabelLap20.Location = New System.Drawing.Point(605, 829)
        Me.LabelLap20.Name = "LabelLap20"
        Me.LabelLap20.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap20.TabIndex = 252
        Me.LabelLap20.Text = "000L"
        Me.LabelLap20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName20
        '
        Me.LabelName20.AutoEllipsis = True
        Me.LabelName20.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName20.ForeColor = System.Drawing.Color.White
        Me.LabelName20.Location = New System.Drawing.Point(98, 829)
        Me.LabelName20.Name = "LabelName20"
        Me.LabelName20.Size = New System.Drawing.Size(350, 35)
        Me.LabelName20.TabIndex = 251
        Me.LabelName20.Text = "Name HOGE"
        '
        'LabelNo20
        '
        Me.LabelNo20.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo20.ForeColor = System.Drawing.Color.White
        Me.LabelNo20.Location = New System.Drawing.Point(4, 829)
        Me.LabelNo20.Name = "LabelNo20"
        Me.LabelNo20.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo20.TabIndex = 250
        Me.LabelNo20.Text = "00"
        Me.LabelNo20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime19
        '
        Me.LabelRaceTime19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime19.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelRaceTime19.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime19.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime19.Location = New System.Drawing.Point(695, 794)
        Me.LabelRaceTime19.Name = "LabelRaceTime19"
        Me.LabelRaceTime19.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime19.TabIndex = 249
        Me.LabelRaceTime19.Text = "00:00.000"
        Me.LabelRaceTime19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap19
        '
        Me.LabelLap19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap19.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelLap19.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap19.ForeColor = System.Drawing.Color.White
        Me.LabelLap19.Location = New System.Drawing.Point(605, 794)
        Me.LabelLap19.Name = "LabelLap19"
        Me.LabelLap19.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap19.TabIndex = 248
        Me.LabelLap19.Text = "000L"
        Me.LabelLap19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName19
        '
        Me.LabelName19.AutoEllipsis = True
        Me.LabelName19.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelName19.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName19.ForeColor = System.Drawing.Color.White
        Me.LabelName19.Location = New System.Drawing.Point(98, 794)
        Me.LabelName19.Name = "LabelName19"
        Me.LabelName19.Size = New System.Drawing.Size(350, 35)
        Me.LabelName19.TabIndex = 247
        Me.LabelName19.Text = "Name HOGE"
        '
        'LabelNo19
        '
        Me.LabelNo19.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelNo19.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo19.ForeColor = System.Drawing.Color.White
        Me.LabelNo19.Location = New System.Drawing.Point(4, 794)
        Me.LabelNo19.Name = "LabelNo19"
        Me.LabelNo19.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo19.TabIndex = 246
        Me.LabelNo19.Text = "00"
        Me.LabelNo19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime18
        '
        Me.LabelRaceTime18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime18.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime18.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime18.Location = New System.Drawing.Point(695, 759)
        Me.LabelRaceTime18.Name = "LabelRaceTime18"
        Me.LabelRaceTime18.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime18.TabIndex = 245
        Me.LabelRaceTime18.Text = "00:00.000"
        Me.LabelRaceTime18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap18
        '
        Me.LabelLap18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap18.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap18.ForeColor = System.Drawing.Color.White
        Me.LabelLap18.Location = New System.Drawing.Point(605, 759)
        Me.LabelLap18.Name = "LabelLap18"
        Me.LabelLap18.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap18.TabIndex = 244
        Me.LabelLap18.Text = "000L"
        Me.LabelLap18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName18
        '
        Me.LabelName18.AutoEllipsis = True
        Me.LabelName18.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName18.ForeColor = System.Drawing.Color.White
        Me.LabelName18.Location = New System.Drawing.Point(98, 759)
        Me.LabelName18.Name = "LabelName18"
        Me.LabelName18.Size = New System.Drawing.Size(350, 35)
        Me.LabelName18.TabIndex = 243
        Me.LabelName18.Text = "Name HOGE"
        '
        'LabelNo18
        '
        Me.LabelNo18.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo18.ForeColor = System.Drawing.Color.White
        Me.LabelNo18.Location = New System.Drawing.Point(4, 759)
        Me.LabelNo18.Name = "LabelNo18"
        Me.LabelNo18.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo18.TabIndex = 242
        Me.LabelNo18.Text = "00"
        Me.LabelNo18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime17
        '
        Me.LabelRaceTime17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime17.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelRaceTime17.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime17.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime17.Location = New System.Drawing.Point(695, 724)
        Me.LabelRaceTime17.Name = "LabelRaceTime17"
        Me.LabelRaceTime17.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime17.TabIndex = 241
        Me.LabelRaceTime17.Text = "00:00.000"
        Me.LabelRaceTime17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap17
        '
        Me.LabelLap17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap17.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelLap17.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap17.ForeColor = System.Drawing.Color.White
        Me.LabelLap17.Location = New System.Drawing.Point(605, 724)
        Me.LabelLap17.Name = "LabelLap17"
        Me.LabelLap17.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap17.TabIndex = 240
        Me.LabelLap17.Text = "000L"
        Me.LabelLap17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName17
        '
        Me.LabelName17.AutoEllipsis = True
        Me.LabelName17.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelName17.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName17.ForeColor = System.Drawing.Color.White
        Me.LabelName17.Location = New System.Drawing.Point(98, 724)
        Me.LabelName17.Name = "LabelName17"
        Me.LabelName17.Size = New System.Drawing.Size(350, 35)
        Me.LabelName17.TabIndex = 239
        Me.LabelName17.Text = "Name HOGE"
        '
        'LabelNo17
        '
        Me.LabelNo17.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelNo17.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo17.ForeColor = System.Drawing.Color.White
        Me.LabelNo17.Location = New System.Drawing.Point(4, 724)
        Me.LabelNo17.Name = "LabelNo17"
        Me.LabelNo17.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo17.TabIndex = 238
        Me.LabelNo17.Text = "00"
        Me.LabelNo17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime16
        '
        Me.LabelRaceTime16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime16.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime16.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime16.Location = New System.Drawing.Point(695, 689)
        Me.LabelRaceTime16.Name = "LabelRaceTime16"
        Me.LabelRaceTime16.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime16.TabIndex = 237
        Me.LabelRaceTime16.Text = "00:00.000"
        Me.LabelRaceTime16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap16
        '
        Me.LabelLap16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap16.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap16.ForeColor = System.Drawing.Color.White
        Me.LabelLap16.Location = New System.Drawing.Point(605, 689)
        Me.LabelLap16.Name = "LabelLap16"
        Me.LabelLap16.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap16.TabIndex = 236
        Me.LabelLap16.Text = "000L"
        Me.LabelLap16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName16
        '
        Me.LabelName16.AutoEllipsis = True
        Me.LabelName16.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName16.ForeColor = System.Drawing.Color.White
        Me.LabelName16.Location = New System.Drawing.Point(98, 689)
        Me.LabelName16.Name = "LabelName16"
        Me.LabelName16.Size = New System.Drawing.Size(350, 35)
        Me.LabelName16.TabIndex = 235
        Me.LabelName16.Text = "Name HOGE"
        '
        'LabelNo16
        '
        Me.LabelNo16.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo16.ForeColor = System.Drawing.Color.White
        Me.LabelNo16.Location = New System.Drawing.Point(4, 689)
        Me.LabelNo16.Name = "LabelNo16"
        Me.LabelNo16.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo16.TabIndex = 234
        Me.LabelNo16.Text = "00"
        Me.LabelNo16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime15
        '
        Me.LabelRaceTime15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime15.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelRaceTime15.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime15.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime15.Location = New System.Drawing.Point(695, 654)
        Me.LabelRaceTime15.Name = "LabelRaceTime15"
        Me.LabelRaceTime15.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime15.TabIndex = 233
        Me.LabelRaceTime15.Text = "00:00.000"
        Me.LabelRaceTime15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap15
        '
        Me.LabelLap15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap15.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelLap15.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap15.ForeColor = System.Drawing.Color.White
        Me.LabelLap15.Location = New System.Drawing.Point(605, 654)
        Me.LabelLap15.Name = "LabelLap15"
        Me.LabelLap15.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap15.TabIndex = 232
        Me.LabelLap15.Text = "000L"
        Me.LabelLap15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName15
        '
        Me.LabelName15.AutoEllipsis = True
        Me.LabelName15.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelName15.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName15.ForeColor = System.Drawing.Color.White
        Me.LabelName15.Location = New System.Drawing.Point(98, 654)
        Me.LabelName15.Name = "LabelName15"
        Me.LabelName15.Size = New System.Drawing.Size(350, 35)
        Me.LabelName15.TabIndex = 231
        Me.LabelName15.Text = "Name HOGE"
        '
        'LabelNo15
        '
        Me.LabelNo15.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelNo15.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo15.ForeColor = System.Drawing.Color.White
        Me.LabelNo15.Location = New System.Drawing.Point(4, 654)
        Me.LabelNo15.Name = "LabelNo15"
        Me.LabelNo15.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo15.TabIndex = 230
        Me.LabelNo15.Text = "00"
        Me.LabelNo15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime14
        '
        Me.LabelRaceTime14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime14.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime14.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime14.Location = New System.Drawing.Point(695, 619)
        Me.LabelRaceTime14.Name = "LabelRaceTime14"
        Me.LabelRaceTime14.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime14.TabIndex = 229
        Me.LabelRaceTime14.Text = "00:00.000"
        Me.LabelRaceTime14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap14
        '
        Me.LabelLap14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap14.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap14.ForeColor = System.Drawing.Color.White
        Me.LabelLap14.Location = New System.Drawing.Point(605, 619)
        Me.LabelLap14.Name = "LabelLap14"
        Me.LabelLap14.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap14.TabIndex = 228
        Me.LabelLap14.Text = "000L"
        Me.LabelLap14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName14
        '
        Me.LabelName14.AutoEllipsis = True
        Me.LabelName14.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName14.ForeColor = System.Drawing.Color.White
        Me.LabelName14.Location = New System.Drawing.Point(98, 619)
        Me.LabelName14.Name = "LabelName14"
        Me.LabelName14.Size = New System.Drawing.Size(350, 35)
        Me.LabelName14.TabIndex = 227
        Me.LabelName14.Text = "Name HOGE"
        '
        'LabelNo14
        '
        Me.LabelNo14.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo14.ForeColor = System.Drawing.Color.White
        Me.LabelNo14.Location = New System.Drawing.Point(4, 619)
        Me.LabelNo14.Name = "LabelNo14"
        Me.LabelNo14.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo14.TabIndex = 226
        Me.LabelNo14.Text = "00"
        Me.LabelNo14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap13
        '
        Me.LabelLap13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap13.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelLap13.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap13.ForeColor = System.Drawing.Color.White
        Me.LabelLap13.Location = New System.Drawing.Point(605, 584)
        Me.LabelLap13.Name = "LabelLap13"
        Me.LabelLap13.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap13.TabIndex = 224
        Me.LabelLap13.Text = "000L"
        Me.LabelLap13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName13
        '
        Me.LabelName13.AutoEllipsis = True
        Me.LabelName13.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelName13.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName13.ForeColor = System.Drawing.Color.White
        Me.LabelName13.Location = New System.Drawing.Point(98, 584)
        Me.LabelName13.Name = "LabelName13"
        Me.LabelName13.Size = New System.Drawing.Size(350, 35)
        Me.LabelName13.TabIndex = 223
        Me.LabelName13.Text = "Name HOGE"
        '
        'LabelNo13
        '
        Me.LabelNo13.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelNo13.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo13.ForeColor = System.Drawing.Color.White
        Me.LabelNo13.Location = New System.Drawing.Point(4, 584)
        Me.LabelNo13.Name = "LabelNo13"
        Me.LabelNo13.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo13.TabIndex = 222
        Me.LabelNo13.Text = "00"
        Me.LabelNo13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime11
        '
        Me.LabelRaceTime11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime11.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelRaceTime11.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime11.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime11.Location = New System.Drawing.Point(695, 514)
        Me.LabelRaceTime11.Name = "LabelRaceTime11"
        Me.LabelRaceTime11.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime11.TabIndex = 221
        Me.LabelRaceTime11.Text = "00:00.000"
        Me.LabelRaceTime11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime13
        '
        Me.LabelRaceTime13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime13.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelRaceTime13.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime13.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime13.Location = New System.Drawing.Point(695, 584)
        Me.LabelRaceTime13.Name = "LabelRaceTime13"
        Me.LabelRaceTime13.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime13.TabIndex = 225
        Me.LabelRaceTime13.Text = "00:00.000"
        Me.LabelRaceTime13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap11
        '
        Me.LabelLap11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap11.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelLap11.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap11.ForeColor = System.Drawing.Color.White
        Me.LabelLap11.Location = New System.Drawing.Point(605, 514)
        Me.LabelLap11.Name = "LabelLap11"
        Me.LabelLap11.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap11.TabIndex = 220
        Me.LabelLap11.Text = "000L"
        Me.LabelLap11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName11
        '
        Me.LabelName11.AutoEllipsis = True
        Me.LabelName11.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelName11.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName11.ForeColor = System.Drawing.Color.White
        Me.LabelName11.Location = New System.Drawing.Point(98, 514)
        Me.LabelName11.Name = "LabelName11"
        Me.LabelName11.Size = New System.Drawing.Size(350, 35)
        Me.LabelName11.TabIndex = 219
        Me.LabelName11.Text = "Name HOGE"
        '
        'LabelNo11
        '
        Me.LabelNo11.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelNo11.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo11.ForeColor = System.Drawing.Color.White
        Me.LabelNo11.Location = New System.Drawing.Point(4, 514)
        Me.LabelNo11.Name = "LabelNo11"
        Me.LabelNo11.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo11.TabIndex = 218
        Me.LabelNo11.Text = "00"
        Me.LabelNo11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime12
        '
        Me.LabelRaceTime12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime12.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime12.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime12.Location = New System.Drawing.Point(695, 549)
        Me.LabelRaceTime12.Name = "LabelRaceTime12"
        Me.LabelRaceTime12.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime12.TabIndex = 217
        Me.LabelRaceTime12.Text = "00:00.000"
        Me.LabelRaceTime12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap12
        '
        Me.LabelLap12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap12.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap12.ForeColor = System.Drawing.Color.White
        Me.LabelLap12.Location = New System.Drawing.Point(605, 549)
        Me.LabelLap12.Name = "LabelLap12"
        Me.LabelLap12.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap12.TabIndex = 216
        Me.LabelLap12.Text = "000L"
        Me.LabelLap12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName12
        '
        Me.LabelName12.AutoEllipsis = True
        Me.LabelName12.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName12.ForeColor = System.Drawing.Color.White
        Me.LabelName12.Location = New System.Drawing.Point(98, 549)
        Me.LabelName12.Name = "LabelName12"
        Me.LabelName12.Size = New System.Drawing.Size(350, 35)
        Me.LabelName12.TabIndex = 215
        Me.LabelName12.Text = "Name HOGE"
        '
        'LabelNo12
        '
        Me.LabelNo12.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo12.ForeColor = System.Drawing.Color.White
        Me.LabelNo12.Location = New System.Drawing.Point(4, 549)
        Me.LabelNo12.Name = "LabelNo12"
        Me.LabelNo12.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo12.TabIndex = 214
        Me.LabelNo12.Text = "00"
        Me.LabelNo12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap20
        '
        Me.LabelBestLap20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap20.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap20.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap20.Location = New System.Drawing.Point(862, 829)
        Me.LabelBestLap20.Name = "LabelBestLap20"
        Me.LabelBestLap20.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap20.TabIndex = 273
        Me.LabelBestLap20.Text = "999.999"
        Me.LabelBestLap20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap19
        '
        Me.LabelBestLap19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap19.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelBestLap19.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap19.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap19.Location = New System.Drawing.Point(862, 794)
        Me.LabelBestLap19.Name = "LabelBestLap19"
        Me.LabelBestLap19.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap19.TabIndex = 272
        Me.LabelBestLap19.Text = "999.999"
        Me.LabelBestLap19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap18
        '
        Me.LabelBestLap18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap18.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap18.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap18.Location = New System.Drawing.Point(862, 759)
        Me.LabelBestLap18.Name = "LabelBestLap18"
        Me.LabelBestLap18.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap18.TabIndex = 271
        Me.LabelBestLap18.Text = "999.999"
        Me.LabelBestLap18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap17
        '
        Me.LabelBestLap17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap17.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelBestLap17.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap17.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap17.Location = New System.Drawing.Point(862, 724)
        Me.LabelBestLap17.Name = "LabelBestLap17"
        Me.LabelBestLap17.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap17.TabIndex = 270
        Me.LabelBestLap17.Text = "999.999"
        Me.LabelBestLap17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap16
        '
        Me.LabelBestLap16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap16.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap16.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap16.Location = New System.Drawing.Point(862, 689)
        Me.LabelBestLap16.Name = "LabelBestLap16"
        Me.LabelBestLap16.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap16.TabIndex = 269
        Me.LabelBestLap16.Text = "999.999"
        Me.LabelBestLap16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap15
        '
        Me.LabelBestLap15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap15.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelBestLap15.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap15.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap15.Location = New System.Drawing.Point(862, 654)
        Me.LabelBestLap15.Name = "LabelBestLap15"
        Me.LabelBestLap15.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap15.TabIndex = 268
        Me.LabelBestLap15.Text = "999.999"
        Me.LabelBestLap15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap14
        '
        Me.LabelBestLap14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap14.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap14.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap14.Location = New System.Drawing.Point(862, 619)
        Me.LabelBestLap14.Name = "LabelBestLap14"
        Me.LabelBestLap14.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap14.TabIndex = 267
        Me.LabelBestLap14.Text = "999.999"
        Me.LabelBestLap14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap11
        '
        Me.LabelBestLap11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap11.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelBestLap11.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap11.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap11.Location = New System.Drawing.Point(862, 514)
        Me.LabelBestLap11.Name = "LabelBestLap11"
        Me.LabelBestLap11.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap11.TabIndex = 265
        Me.LabelBestLap11.Text = "999.999"
        Me.LabelBestLap11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap13
        '
        Me.LabelBestLap13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap13.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelBestLap13.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap13.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap13.Location = New System.Drawing.Point(862, 584)
        Me.LabelBestLap13.Name = "LabelBestLap13"
        Me.LabelBestLap13.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap13.TabIndex = 266
        Me.LabelBestLap13.Text = "999.999"
        Me.LabelBestLap13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap12
        '
        Me.LabelBestLap12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap12.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap12.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap12.Location = New System.Drawing.Point(862, 549)
        Me.LabelBestLap12.Name = "LabelBestLap12"
        Me.LabelBestLap12.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap12.TabIndex = 264
        Me.LabelBestLap12.Text = "999.999"
        Me.LabelBestLap12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap25
        '
        Me.LabelBestLap25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap25.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelBestLap25.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap25.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap25.Location = New System.Drawing.Point(862, 1004)
        Me.LabelBestLap25.Name = "LabelBestLap25"
        Me.LabelBestLap25.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap25.TabIndex = 304
        Me.LabelBestLap25.Text = "999.999"
        Me.LabelBestLap25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap24
        '
        Me.LabelBestLap24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap24.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap24.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap24.Location = New System.Drawing.Point(862, 969)
        Me.LabelBestLap24.Name = "LabelBestLap24"
        Me.LabelBestLap24.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap24.TabIndex = 303
        Me.LabelBestLap24.Text = "999.999"
        Me.LabelBestLap24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap23
        '
        Me.LabelBestLap23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap23.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelBestLap23.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap23.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap23.Location = New System.Drawing.Point(862, 934)
        Me.LabelBestLap23.Name = "LabelBestLap23"
        Me.LabelBestLap23.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap23.TabIndex = 302
        Me.LabelBestLap23.Text = "999.999"
        Me.LabelBestLap23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap22
        '
        Me.LabelBestLap22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap22.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap22.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap22.Location = New System.Drawing.Point(862, 899)
        Me.LabelBestLap22.Name = "LabelBestLap22"
        Me.LabelBestLap22.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap22.TabIndex = 301
        Me.LabelBestLap22.Text = "999.999"
        Me.LabelBestLap22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBestLap21
        '
        Me.LabelBestLap21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBestLap21.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelBestLap21.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelBestLap21.ForeColor = System.Drawing.Color.White
        Me.LabelBestLap21.Location = New System.Drawing.Point(862, 864)
        Me.LabelBestLap21.Name = "LabelBestLap21"
        Me.LabelBestLap21.Size = New System.Drawing.Size(133, 35)
        Me.LabelBestLap21.TabIndex = 300
        Me.LabelBestLap21.Text = "999.999"
        Me.LabelBestLap21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelTeam25
        '
        Me.LabelTeam25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam25.AutoEllipsis = True
        Me.LabelTeam25.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelTeam25.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam25.ForeColor = System.Drawing.Color.White
        Me.LabelTeam25.Location = New System.Drawing.Point(454, 1004)
        Me.LabelTeam25.Name = "LabelTeam25"
        Me.LabelTeam25.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam25.TabIndex = 299
        Me.LabelTeam25.Text = "Team HOGE / hoge"
        '
        'LabelTeam24
        '
        Me.LabelTeam24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam24.AutoEllipsis = True
        Me.LabelTeam24.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam24.ForeColor = System.Drawing.Color.White
        Me.LabelTeam24.Location = New System.Drawing.Point(454, 969)
        Me.LabelTeam24.Name = "LabelTeam24"
        Me.LabelTeam24.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam24.TabIndex = 298
        Me.LabelTeam24.Text = "Team HOGE / hoge"
        '
        'LabelTeam23
        '
        Me.LabelTeam23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam23.AutoEllipsis = True
        Me.LabelTeam23.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelTeam23.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam23.ForeColor = System.Drawing.Color.White
        Me.LabelTeam23.Location = New System.Drawing.Point(454, 934)
        Me.LabelTeam23.Name = "LabelTeam23"
        Me.LabelTeam23.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam23.TabIndex = 297
        Me.LabelTeam23.Text = "Team HOGE / hoge"
        '
        'LabelTeam22
        '
        Me.LabelTeam22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam22.AutoEllipsis = True
        Me.LabelTeam22.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam22.ForeColor = System.Drawing.Color.White
        Me.LabelTeam22.Location = New System.Drawing.Point(454, 899)
        Me.LabelTeam22.Name = "LabelTeam22"
        Me.LabelTeam22.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam22.TabIndex = 296
        Me.LabelTeam22.Text = "Team HOGE / hoge"
        '
        'LabelTeam21
        '
        Me.LabelTeam21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTeam21.AutoEllipsis = True
        Me.LabelTeam21.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelTeam21.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTeam21.ForeColor = System.Drawing.Color.White
        Me.LabelTeam21.Location = New System.Drawing.Point(454, 864)
        Me.LabelTeam21.Name = "LabelTeam21"
        Me.LabelTeam21.Size = New System.Drawing.Size(144, 35)
        Me.LabelTeam21.TabIndex = 295
        Me.LabelTeam21.Text = "Team HOGE / hoge"
        '
        'LabelRaceTime25
        '
        Me.LabelRaceTime25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime25.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelRaceTime25.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime25.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime25.Location = New System.Drawing.Point(695, 1004)
        Me.LabelRaceTime25.Name = "LabelRaceTime25"
        Me.LabelRaceTime25.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime25.TabIndex = 294
        Me.LabelRaceTime25.Text = "00:00.000"
        Me.LabelRaceTime25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap25
        '
        Me.LabelLap25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap25.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelLap25.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap25.ForeColor = System.Drawing.Color.White
        Me.LabelLap25.Location = New System.Drawing.Point(605, 1004)
        Me.LabelLap25.Name = "LabelLap25"
        Me.LabelLap25.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap25.TabIndex = 293
        Me.LabelLap25.Text = "000L"
        Me.LabelLap25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName25
        '
        Me.LabelName25.AutoEllipsis = True
        Me.LabelName25.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelName25.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName25.ForeColor = System.Drawing.Color.White
        Me.LabelName25.Location = New System.Drawing.Point(98, 1004)
        Me.LabelName25.Name = "LabelName25"
        Me.LabelName25.Size = New System.Drawing.Size(350, 35)
        Me.LabelName25.TabIndex = 292
        Me.LabelName25.Text = "Name HOGE"
        '
        'LabelNo25
        '
        Me.LabelNo25.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelNo25.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo25.ForeColor = System.Drawing.Color.White
        Me.LabelNo25.Location = New System.Drawing.Point(4, 1004)
        Me.LabelNo25.Name = "LabelNo25"
        Me.LabelNo25.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo25.TabIndex = 291
        Me.LabelNo25.Text = "00"
        Me.LabelNo25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime24
        '
        Me.LabelRaceTime24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime24.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime24.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime24.Location = New System.Drawing.Point(695, 969)
        Me.LabelRaceTime24.Name = "LabelRaceTime24"
        Me.LabelRaceTime24.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime24.TabIndex = 290
        Me.LabelRaceTime24.Text = "00:00.000"
        Me.LabelRaceTime24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap24
        '
        Me.LabelLap24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap24.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap24.ForeColor = System.Drawing.Color.White
        Me.LabelLap24.Location = New System.Drawing.Point(605, 969)
        Me.LabelLap24.Name = "LabelLap24"
        Me.LabelLap24.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap24.TabIndex = 289
        Me.LabelLap24.Text = "000L"
        Me.LabelLap24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName24
        '
        Me.LabelName24.AutoEllipsis = True
        Me.LabelName24.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName24.ForeColor = System.Drawing.Color.White
        Me.LabelName24.Location = New System.Drawing.Point(98, 969)
        Me.LabelName24.Name = "LabelName24"
        Me.LabelName24.Size = New System.Drawing.Size(350, 35)
        Me.LabelName24.TabIndex = 288
        Me.LabelName24.Text = "Name HOGE"
        '
        'LabelNo24
        '
        Me.LabelNo24.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo24.ForeColor = System.Drawing.Color.White
        Me.LabelNo24.Location = New System.Drawing.Point(4, 969)
        Me.LabelNo24.Name = "LabelNo24"
        Me.LabelNo24.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo24.TabIndex = 287
        Me.LabelNo24.Text = "00"
        Me.LabelNo24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime23
        '
        Me.LabelRaceTime23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime23.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelRaceTime23.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime23.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime23.Location = New System.Drawing.Point(695, 934)
        Me.LabelRaceTime23.Name = "LabelRaceTime23"
        Me.LabelRaceTime23.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime23.TabIndex = 286
        Me.LabelRaceTime23.Text = "00:00.000"
        Me.LabelRaceTime23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap23
        '
        Me.LabelLap23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap23.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelLap23.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap23.ForeColor = System.Drawing.Color.White
        Me.LabelLap23.Location = New System.Drawing.Point(605, 934)
        Me.LabelLap23.Name = "LabelLap23"
        Me.LabelLap23.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap23.TabIndex = 285
        Me.LabelLap23.Text = "000L"
        Me.LabelLap23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName23
        '
        Me.LabelName23.AutoEllipsis = True
        Me.LabelName23.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelName23.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName23.ForeColor = System.Drawing.Color.White
        Me.LabelName23.Location = New System.Drawing.Point(98, 934)
        Me.LabelName23.Name = "LabelName23"
        Me.LabelName23.Size = New System.Drawing.Size(350, 35)
        Me.LabelName23.TabIndex = 284
        Me.LabelName23.Text = "Name HOGE"
        '
        'LabelNo23
        '
        Me.LabelNo23.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelNo23.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo23.ForeColor = System.Drawing.Color.White
        Me.LabelNo23.Location = New System.Drawing.Point(4, 934)
        Me.LabelNo23.Name = "LabelNo23"
        Me.LabelNo23.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo23.TabIndex = 283
        Me.LabelNo23.Text = "00"
        Me.LabelNo23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime22
        '
        Me.LabelRaceTime22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime22.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime22.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime22.Location = New System.Drawing.Point(695, 899)
        Me.LabelRaceTime22.Name = "LabelRaceTime22"
        Me.LabelRaceTime22.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime22.TabIndex = 282
        Me.LabelRaceTime22.Text = "00:00.000"
        Me.LabelRaceTime22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap22
        '
        Me.LabelLap22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap22.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap22.ForeColor = System.Drawing.Color.White
        Me.LabelLap22.Location = New System.Drawing.Point(605, 899)
        Me.LabelLap22.Name = "LabelLap22"
        Me.LabelLap22.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap22.TabIndex = 281
        Me.LabelLap22.Text = "000L"
        Me.LabelLap22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName22
        '
        Me.LabelName22.AutoEllipsis = True
        Me.LabelName22.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName22.ForeColor = System.Drawing.Color.White
        Me.LabelName22.Location = New System.Drawing.Point(98, 899)
        Me.LabelName22.Name = "LabelName22"
        Me.LabelName22.Size = New System.Drawing.Size(350, 35)
        Me.LabelName22.TabIndex = 280
        Me.LabelName22.Text = "Name HOGE"
        '
        'LabelNo22
        '
        Me.LabelNo22.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo22.ForeColor = System.Drawing.Color.White
        Me.LabelNo22.Location = New System.Drawing.Point(4, 899)
        Me.LabelNo22.Name = "LabelNo22"
        Me.LabelNo22.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo22.TabIndex = 279
        Me.LabelNo22.Text = "00"
        Me.LabelNo22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRaceTime21
        '
        Me.LabelRaceTime21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRaceTime21.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelRaceTime21.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelRaceTime21.ForeColor = System.Drawing.Color.White
        Me.LabelRaceTime21.Location = New System.Drawing.Point(695, 864)
        Me.LabelRaceTime21.Name = "LabelRaceTime21"
        Me.LabelRaceTime21.Size = New System.Drawing.Size(161, 35)
        Me.LabelRaceTime21.TabIndex = 278
        Me.LabelRaceTime21.Text = "00:00.000"
        Me.LabelRaceTime21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLap21
        '
        Me.LabelLap21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLap21.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelLap21.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelLap21.ForeColor = System.Drawing.Color.White
        Me.LabelLap21.Location = New System.Drawing.Point(605, 864)
        Me.LabelLap21.Name = "LabelLap21"
        Me.LabelLap21.Size = New System.Drawing.Size(85, 35)
        Me.LabelLap21.TabIndex = 277
        Me.LabelLap21.Text = "000L"
        Me.LabelLap21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelName21
        '
        Me.LabelName21.AutoEllipsis = True
        Me.LabelName21.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelName21.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName21.ForeColor = System.Drawing.Color.White
        Me.LabelName21.Location = New System.Drawing.Point(98, 864)
        Me.LabelName21.Name = "LabelName21"
        Me.LabelName21.Size = New System.Drawing.Size(350, 35)
        Me.LabelName21.TabIndex = 276
        Me.LabelName21.Text = "Name HOGE"
        '
        'LabelNo21
        '
        Me.LabelNo21.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.LabelNo21.Font = New System.Drawing.Font("Meiryo UI", 20.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNo21.ForeColor = System.Drawing.Color.White
        Me.LabelNo21.Location = New System.Drawing.Point(4, 864)
        Me.LabelNo21.Name = "LabelNo21"
        Me.LabelNo21.Size = New System.Drawing.Size(76, 35)
        Me.LabelNo21.TabIndex = 275
        Me.LabelNo21.Text = "00"
        Me.LabelNo21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label106
        '
        Me.Label106.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label106.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.White
        Me.Label106.Location = New System.Drawing.Point(454, 139)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(144, 20)
        Me.Label106.TabIndex = 305
        Me.Label106.Text = "Team"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(4, 164)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(992, 35)
        Me.Panel1.TabIndex = 306
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(4, 234)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(992, 35)
        Me.Panel2.TabIndex = 307
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Panel3.Location = New System.Drawing.Point(4, 304)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(992, 35)
        Me.Panel3.TabIndex = 307
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Panel4.Location = New System.Drawing.Point(4, 374)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(992, 35)
        Me.Panel4.TabIndex = 307
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Panel5.Location = New System.Drawing.Point(4, 444)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(992, 35)
        Me.Panel5.TabIndex = 307
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Panel6.Location = New System.Drawing.Point(4, 514)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(992, 35)
        Me.Panel6.TabIndex = 307
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Panel7.Location = New System.Drawing.Point(4, 584)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(992, 35)
        Me.Panel7.TabIndex = 307
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Panel8.Location = New System.Drawing.Point(4, 654)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(992, 35)
        Me.Panel8.TabIndex = 307
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Panel9.Location = New System.Drawing.Point(4, 724)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(992, 35)
        Me.Panel9.TabIndex = 307
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Panel10.Location = New System.Drawing.Point(4, 794)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(992, 35)
        Me.Panel10.TabIndex = 307
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Panel11.Location = New System.Drawing.Point(4, 864)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(992, 35)
        Me.Panel11.TabIndex = 308
        '
        'Panel12
        '
        Me.Panel12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Panel12.Location = New System.Drawing.Point(4, 934)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(992, 35)
        Me.Panel12.TabIndex = 308
        '
        'Panel13
        '
        Me.Panel13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Panel13.Location = New System.Drawing.Point(4, 1004)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(992, 35)
        Me.Panel13.TabIndex = 308
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1008, 730)
        Me.Controls.Add(Me.Label106)
        Me.Controls.Add(Me.LabelBestLap25)
        Me.Controls.Add(Me.LabelBestLap24)
        Me.Controls.Add(Me.LabelBestLap23)
        Me.Controls.Add(Me.LabelBestLap22)
        Me.Controls.Add(Me.LabelBestLap21)
        Me.Controls.Add(Me.LabelTeam25)
        Me.Controls.Add(Me.LabelTeam24)
        Me.Controls.Add(Me.LabelTeam23)
        Me.Controls.Add(Me.LabelTeam22)
        Me.Controls.Add(Me.LabelTeam21)
        Me.Controls.Add(Me.LabelRaceTime25)
        Me.Controls.Add(Me.LabelLap25)
        Me.Controls.Add(Me.LabelName25)
        Me.Controls.Add(Me.LabelNo25)
        Me.Controls.Add(Me.LabelRaceTime24)
        Me.Controls.Add(Me.LabelLap24)
        Me.Controls.Add(Me.LabelName24)
        Me.Controls.Add(Me.LabelNo24)
        Me.Controls.Add(Me.LabelRaceTime23)
        Me.Controls.Add(Me.LabelLap23)
        Me.Controls.Add(Me.LabelName23)
        Me.Controls.Add(Me.LabelNo23)
        Me.Controls.Add(Me.LabelRaceTime22)
        Me.Controls.Add(Me.LabelLap22)
        Me.Controls.Add(Me.LabelName22)
        Me.Controls.Add(Me.LabelNo22)
        Me.Controls.Add(Me.LabelRaceTime21)
        Me.Controls.Add(Me.LabelLap21)
        Me.Controls.Add(Me.LabelName21)
        Me.Controls.Add(Me.LabelNo21)
        Me.Controls.Add(Me.LabelBestLap20)
        Me.Controls.Add(Me.LabelBestLap19)
        Me.Controls.Add(Me.LabelBestLap18)
        Me.Controls.Add(Me.LabelBestLap17)
        Me.Controls.Add(Me.LabelBestLap16)
        Me.Controls.Add(Me.LabelBestLap15)
        Me.Controls.Add(Me.LabelBestLap14)
        Me.Controls.Add(Me.LabelBestLap11)
        Me.Controls.Add(Me.LabelBestLap13)
        Me.Controls.Add(Me.LabelBestLap12)
        Me.Controls.Add(Me.LabelTeam20)
        Me.Controls.Add(Me.LabelTeam19)
        Me.Controls.Add(Me.LabelTeam18)
        Me.Controls.Add(Me.LabelTeam17)
        Me.Controls.Add(Me.LabelTeam16)
        Me.Controls.Add(Me.LabelTeam15)
        Me.Controls.Add(Me.LabelTeam14)
        Me.Controls.Add(Me.LabelTeam13)
        Me.Controls.Add(Me.LabelTeam11)
        Me.Controls.Add(Me.LabelTeam12)
        Me.Controls.Add(Me.LabelRaceTime20)
        Me.Controls.Add(Me.LabelLap20)
        Me.Controls.Add(Me.LabelName20)
        Me.Controls.Add(Me.LabelNo20)
        Me.Controls.Add(Me.LabelRaceTime19)
        Me.Controls.Add(Me.LabelLap19)
        Me.Controls.Add(Me.LabelName19)
        Me.Controls.Add(Me.LabelNo19)
        Me.Controls.Add(Me.LabelRaceTime18)
        Me.Controls.Add(Me.LabelLap18)
        Me.Controls.Add(Me.LabelName18)
        Me.Controls.Add(Me.LabelNo18)
        Me.Controls.Add(Me.LabelRaceTime17)
        Me.Controls.Add(Me.LabelLap17)
        Me.Controls.Add(Me.LabelName17)
        Me.Controls.Add(Me.LabelNo17)
        Me.Controls.Add(Me.LabelRaceTime16)
        Me.Controls.Add(Me.LabelLap16)
        Me.Controls.Add(Me.LabelName16)
        Me.Controls.Add(Me.LabelNo16)
        Me.Controls.Add(Me.LabelRaceTime15)
        Me.Controls.Add(Me.LabelLap15)
        Me.Controls.Add(Me.LabelName15)
        Me.Controls.Add(Me.LabelNo15)
        Me.Controls.Add(Me.LabelRaceTime14)
        Me.Controls.Add(Me.LabelLap14)
        Me.Controls.Add(Me.LabelName14)
        Me.Controls.Add(Me.LabelNo14)
        Me.Controls.Add(Me.LabelLap13)
        Me.Controls.Add(Me.LabelName13)
        Me.Controls.Add(Me.LabelNo13)
        Me.Controls.Add(Me.LabelRaceTime11)
        Me.Controls.Add(Me.LabelRaceTime13)
        Me.Controls.Add(Me.LabelLap11)
        Me.Controls.Add(Me.LabelName11)
        Me.Controls.Add(Me.LabelNo11)
        Me.Controls.Add(Me.LabelRaceTime12)
        Me.Controls.Add(Me.LabelLap12)
        Me.Controls.Add(Me.LabelName12)
        Me.Controls.Add(Me.LabelNo12)
        Me.Controls.Add(Me.LabelTeam10)
        Me.Controls.Add(Me.LabelTeam9)
        Me.Controls.Add(Me.LabelTeam8)
        Me.Controls.Add(Me.LabelTeam7)
        Me.Controls.Add(Me.LabelTeam6)
        Me.Controls.Add(Me.LabelTeam5)
        Me.Controls.Add(Me.LabelTeam4)
        Me.Controls.Add(Me.LabelTeam3)
        Me.Controls.Add(Me.LabelTeam1)
        Me.Controls.Add(Me.LabelTeam2)
        Me.Controls.Add(Me.LabelBestLap10)
        Me.Controls.Add(Me.LabelRaceTime10)
        Me.Controls.Add(Me.LabelLap10)
        Me.Controls.Add(Me.LabelName10)
        Me.Controls.Add(Me.LabelNo10)
        Me.Controls.Add(Me.LabelBestLap9)
        Me.Controls.Add(Me.LabelRaceTime9)
        Me.Controls.Add(Me.LabelLap9)
        Me.Controls.Add(Me.LabelName9)
        Me.Controls.Add(Me.LabelNo9)
        Me.Controls.Add(Me.LabelBestLap8)
        Me.Controls.Add(Me.LabelRaceTime8)
        Me.Controls.Add(Me.LabelLap8)
        Me.Controls.Add(Me.LabelName8)
        Me.Controls.Add(Me.LabelNo8)
        Me.Controls.Add(Me.LabelBestLap7)
        Me.Controls.Add(Me.LabelRaceTime7)
        Me.Controls.Add(Me.LabelLap7)
        Me.Controls.Add(Me.LabelName7)
        Me.Controls.Add(Me.LabelNo7)
        Me.Controls.Add(Me.LabelBestLap6)
        Me.Controls.Add(Me.LabelRaceTime6)
        Me.Controls.Add(Me.LabelLap6)
        Me.Controls.Add(Me.LabelName6)
        Me.Controls.Add(Me.LabelNo6)
        Me.Controls.Add(Me.LabelBestLap5)
        Me.Controls.Add(Me.LabelRaceTime5)
        Me.Controls.Add(Me.LabelLap5)
        Me.Controls.Add(Me.LabelName5)
        Me.Controls.Add(Me.LabelNo5)
        Me.Controls.Add(Me.LabelBestLap4)
        Me.Controls.Add(Me.LabelRaceTime4)
        Me.Controls.Add(Me.LabelLap4)
        Me.Controls.Add(Me.LabelName4)
        Me.Controls.Add(Me.LabelNo4)
        Me.Controls.Add(Me.LabelLap3)
        Me.Controls.Add(Me.LabelName3)
        Me.Controls.Add(Me.LabelNo3)
        Me.Controls.Add(Me.LabelBestLap1)
        Me.Controls.Add(Me.LabelRaceTime1)
        Me.Controls.Add(Me.LabelBestLap3)
        Me.Controls.Add(Me.LabelRaceTime3)
        Me.Controls.Add(Me.LabelLap1)
        Me.Controls.Add(Me.LabelName1)
        Me.Controls.Add(Me.LabelNo1)
        Me.Controls.Add(Me.LabelBestLap2)
        Me.Controls.Add(Me.LabelRaceTime2)
        Me.Controls.Add(Me.LabelLap2)
        Me.Controls.Add(Me.LabelName2)
        Me.Controls.Add(Me.LabelNo2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBoxEventName)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel11)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 700)
        Me.Name = "FormMain"
        Me.Text = "sytenix's Result Board"
        Me.GroupBoxEventName.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
End Class
