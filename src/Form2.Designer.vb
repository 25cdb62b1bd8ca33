Partial Class Form2
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.T2 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.T4 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.T5 = New System.Windows.Forms.TextBox
        Me.T7 = New System.Windows.Forms.TextBox
        Me.L7 = New System.Windows.Forms.Label
        Me.T6 = New System.Windows.Forms.TextBox
        Me.L6 = New System.Windows.Forms.Label
        Me.T12 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.JXAdd = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.T13 = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.T14 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.T15 = New System.Windows.Forms.TextBox
        Me.T16 = New System.Windows.Forms.ComboBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label25 = New System.Windows.Forms.Label
        Me.T20 = New System.Windows.Forms.TextBox
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.T24 = New System.Windows.Forms.TextBox
        Me.L24 = New System.Windows.Forms.Label
        Me.T23 = New System.Windows.Forms.TextBox
        Me.L23 = New System.Windows.Forms.Label
        Me.T29 = New System.Windows.Forms.TextBox
        Me.L29 = New System.Windows.Forms.Label
        Me.T28 = New System.Windows.Forms.TextBox
        Me.L28 = New System.Windows.Forms.Label
        Me.T25 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.T22 = New System.Windows.Forms.CheckBox
        Me.T27 = New System.Windows.Forms.CheckBox
        Me.B26 = New System.Windows.Forms.Button
        Me.B21 = New System.Windows.Forms.Button
        Me.B4 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.SR1 = New System.Windows.Forms.CheckBox
        Me.SR2 = New System.Windows.Forms.CheckBox
        Me.SR3 = New System.Windows.Forms.CheckBox
        Me.SR4 = New System.Windows.Forms.CheckBox
        Me.SR4a = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.SR1b = New System.Windows.Forms.TextBox
        Me.SR2b = New System.Windows.Forms.TextBox
        Me.SR3b = New System.Windows.Forms.TextBox
        Me.SR4b = New System.Windows.Forms.TextBox
        Me.SR1a = New System.Windows.Forms.TextBox
        Me.SR2a = New System.Windows.Forms.TextBox
        Me.SR3a = New System.Windows.Forms.TextBox
        Me.SR1c = New System.Windows.Forms.ComboBox
        Me.SR2c = New System.Windows.Forms.ComboBox
        Me.SR3c = New System.Windows.Forms.ComboBox
        Me.SR4c = New System.Windows.Forms.ComboBox
        Me.T30 = New System.Windows.Forms.CheckBox
        Me.T31 = New System.Windows.Forms.CheckBox
        Me.T32 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.T33 = New System.Windows.Forms.TextBox
        Me.T34 = New System.Windows.Forms.CheckBox
        Me.T35 = New System.Windows.Forms.TextBox
        Me.T37 = New System.Windows.Forms.TextBox
        Me.T36 = New System.Windows.Forms.CheckBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.T41 = New System.Windows.Forms.TextBox
        Me.L41 = New System.Windows.Forms.Label
        Me.T40 = New System.Windows.Forms.TextBox
        Me.L40 = New System.Windows.Forms.Label
        Me.T39 = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.T38 = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.T43 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.T42 = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.SR5c = New System.Windows.Forms.ComboBox
        Me.SR5b = New System.Windows.Forms.TextBox
        Me.SR5a = New System.Windows.Forms.TextBox
        Me.SR5 = New System.Windows.Forms.CheckBox
        Me.T44 = New System.Windows.Forms.TextBox
        Me.SR1d = New System.Windows.Forms.Button
        Me.SR2d = New System.Windows.Forms.Button
        Me.SR3d = New System.Windows.Forms.Button
        Me.SR4d = New System.Windows.Forms.Button
        Me.SR5d = New System.Windows.Forms.Button
        Me.SR5e = New System.Windows.Forms.Button
        Me.SR4e = New System.Windows.Forms.Button
        Me.SR3e = New System.Windows.Forms.Button
        Me.SR2e = New System.Windows.Forms.Button
        Me.SR1e = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label114 = New System.Windows.Forms.Label
        Me.T144 = New System.Windows.Forms.ComboBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.T128 = New System.Windows.Forms.CheckBox
        Me.T127 = New System.Windows.Forms.CheckBox
        Me.Button13 = New System.Windows.Forms.Button
        Me.T121 = New System.Windows.Forms.CheckBox
        Me.Button12 = New System.Windows.Forms.Button
        Me.L123 = New System.Windows.Forms.Label
        Me.T123 = New System.Windows.Forms.TextBox
        Me.L124 = New System.Windows.Forms.Label
        Me.T124 = New System.Windows.Forms.TextBox
        Me.L125 = New System.Windows.Forms.Label
        Me.T125 = New System.Windows.Forms.TextBox
        Me.L126 = New System.Windows.Forms.Label
        Me.T126 = New System.Windows.Forms.TextBox
        Me.T107b = New System.Windows.Forms.RadioButton
        Me.T107a = New System.Windows.Forms.RadioButton
        Me.T106 = New System.Windows.Forms.CheckBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.T57 = New System.Windows.Forms.CheckBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.L59 = New System.Windows.Forms.Label
        Me.T59 = New System.Windows.Forms.TextBox
        Me.L60 = New System.Windows.Forms.Label
        Me.T60 = New System.Windows.Forms.TextBox
        Me.L61 = New System.Windows.Forms.Label
        Me.T61 = New System.Windows.Forms.TextBox
        Me.L62 = New System.Windows.Forms.Label
        Me.T62 = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.T105 = New System.Windows.Forms.CheckBox
        Me.T104 = New System.Windows.Forms.CheckBox
        Me.T98 = New System.Windows.Forms.ComboBox
        Me.T72 = New System.Windows.Forms.CheckBox
        Me.L70 = New System.Windows.Forms.Label
        Me.T70 = New System.Windows.Forms.TextBox
        Me.L71 = New System.Windows.Forms.Label
        Me.T71 = New System.Windows.Forms.TextBox
        Me.T69 = New System.Windows.Forms.TextBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.T68 = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.L65 = New System.Windows.Forms.Label
        Me.T65 = New System.Windows.Forms.TextBox
        Me.L66 = New System.Windows.Forms.Label
        Me.T66 = New System.Windows.Forms.TextBox
        Me.T64 = New System.Windows.Forms.Button
        Me.T63 = New System.Windows.Forms.CheckBox
        Me.L55 = New System.Windows.Forms.Label
        Me.T55 = New System.Windows.Forms.TextBox
        Me.L56 = New System.Windows.Forms.Label
        Me.T56 = New System.Windows.Forms.TextBox
        Me.T54 = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.T53 = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.L50 = New System.Windows.Forms.Label
        Me.T50 = New System.Windows.Forms.TextBox
        Me.L51 = New System.Windows.Forms.Label
        Me.T51 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.T48 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.T47 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.T46 = New System.Windows.Forms.CheckBox
        Me.T45 = New System.Windows.Forms.CheckBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.SR5j = New System.Windows.Forms.TextBox
        Me.SR4j = New System.Windows.Forms.TextBox
        Me.SR3j = New System.Windows.Forms.TextBox
        Me.SR2j = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.SR1j = New System.Windows.Forms.TextBox
        Me.SR5i = New System.Windows.Forms.TextBox
        Me.SR4i = New System.Windows.Forms.TextBox
        Me.SR3i = New System.Windows.Forms.TextBox
        Me.SR2i = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.SR1i = New System.Windows.Forms.TextBox
        Me.SR5h = New System.Windows.Forms.TextBox
        Me.SR4h = New System.Windows.Forms.TextBox
        Me.SR3h = New System.Windows.Forms.TextBox
        Me.SR2h = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.SR1h = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.SR5f = New System.Windows.Forms.TextBox
        Me.SR5g = New System.Windows.Forms.TextBox
        Me.SR4f = New System.Windows.Forms.TextBox
        Me.SR4g = New System.Windows.Forms.TextBox
        Me.SR3f = New System.Windows.Forms.TextBox
        Me.SR3g = New System.Windows.Forms.TextBox
        Me.SR2f = New System.Windows.Forms.TextBox
        Me.SR2g = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.SR1f = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.SR1g = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.T138 = New System.Windows.Forms.NumericUpDown
        Me.Label110 = New System.Windows.Forms.Label
        Me.Button21 = New System.Windows.Forms.Button
        Me.T103 = New System.Windows.Forms.ComboBox
        Me.L101 = New System.Windows.Forms.Label
        Me.T101 = New System.Windows.Forms.TextBox
        Me.L102 = New System.Windows.Forms.Label
        Me.T102 = New System.Windows.Forms.TextBox
        Me.T100 = New System.Windows.Forms.TextBox
        Me.L100 = New System.Windows.Forms.Label
        Me.T99 = New System.Windows.Forms.TextBox
        Me.L99 = New System.Windows.Forms.Label
        Me.T97 = New System.Windows.Forms.CheckBox
        Me.L95 = New System.Windows.Forms.Label
        Me.T95 = New System.Windows.Forms.TextBox
        Me.L96 = New System.Windows.Forms.Label
        Me.T96 = New System.Windows.Forms.TextBox
        Me.T94 = New System.Windows.Forms.Button
        Me.T93 = New System.Windows.Forms.CheckBox
        Me.L91 = New System.Windows.Forms.Label
        Me.T91 = New System.Windows.Forms.TextBox
        Me.L92 = New System.Windows.Forms.Label
        Me.T92 = New System.Windows.Forms.TextBox
        Me.T90 = New System.Windows.Forms.Button
        Me.T89 = New System.Windows.Forms.TextBox
        Me.T88 = New System.Windows.Forms.CheckBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.T74 = New System.Windows.Forms.CheckBox
        Me.T76 = New System.Windows.Forms.CheckBox
        Me.T82 = New System.Windows.Forms.CheckBox
        Me.L86 = New System.Windows.Forms.Label
        Me.T86 = New System.Windows.Forms.TextBox
        Me.L87 = New System.Windows.Forms.Label
        Me.T87 = New System.Windows.Forms.TextBox
        Me.T85 = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.T84 = New System.Windows.Forms.TextBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.L80 = New System.Windows.Forms.Label
        Me.T80 = New System.Windows.Forms.TextBox
        Me.L81 = New System.Windows.Forms.Label
        Me.T81 = New System.Windows.Forms.TextBox
        Me.T79 = New System.Windows.Forms.TextBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.T78 = New System.Windows.Forms.TextBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.T73 = New System.Windows.Forms.CheckBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Button19 = New System.Windows.Forms.Button
        Me.T133 = New System.Windows.Forms.NumericUpDown
        Me.Label107 = New System.Windows.Forms.Label
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.T131 = New System.Windows.Forms.TextBox
        Me.L132 = New System.Windows.Forms.Label
        Me.T132 = New System.Windows.Forms.TextBox
        Me.L131 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Button9 = New System.Windows.Forms.Button
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Button10 = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Label109 = New System.Windows.Forms.Label
        Me.GJSetBox1 = New System.Windows.Forms.CheckBox
        Me.B3 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label102 = New System.Windows.Forms.Label
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.HM9 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.B2 = New System.Windows.Forms.Button
        Me.Label103 = New System.Windows.Forms.Label
        Me.HM7 = New System.Windows.Forms.TextBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label113 = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.ZuiXiaoHua = New System.Windows.Forms.Panel
        Me.Pico = New System.Windows.Forms.Panel
        Me.Label121 = New System.Windows.Forms.Label
        Me.GuanBi = New System.Windows.Forms.Panel
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.T130 = New System.Windows.Forms.NumericUpDown
        Me.T129 = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.T138, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.T133, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.T130, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T129, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'T2
        '
        Me.T2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T2.FormattingEnabled = True
        Me.T2.Items.AddRange(New Object() {"自适应", "正常", "平铺", "居中", "拉伸"})
        Me.T2.Location = New System.Drawing.Point(819, 160)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(68, 20)
        Me.T2.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(731, 371)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "宽度"
        '
        'T4
        '
        Me.T4.BackColor = System.Drawing.Color.PaleTurquoise
        Me.T4.Location = New System.Drawing.Point(766, 367)
        Me.T4.Name = "T4"
        Me.T4.Size = New System.Drawing.Size(42, 21)
        Me.T4.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(814, 370)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "高度"
        '
        'T5
        '
        Me.T5.BackColor = System.Drawing.Color.PaleTurquoise
        Me.T5.Location = New System.Drawing.Point(849, 368)
        Me.T5.Name = "T5"
        Me.T5.Size = New System.Drawing.Size(42, 21)
        Me.T5.TabIndex = 10
        '
        'T7
        '
        Me.T7.Location = New System.Drawing.Point(849, 432)
        Me.T7.Name = "T7"
        Me.T7.Size = New System.Drawing.Size(42, 21)
        Me.T7.TabIndex = 14
        Me.T7.Visible = False
        '
        'L7
        '
        Me.L7.AutoSize = True
        Me.L7.Location = New System.Drawing.Point(814, 436)
        Me.L7.Name = "L7"
        Me.L7.Size = New System.Drawing.Size(29, 12)
        Me.L7.TabIndex = 13
        Me.L7.Text = "左距"
        Me.L7.Visible = False
        '
        'T6
        '
        Me.T6.Location = New System.Drawing.Point(766, 431)
        Me.T6.Name = "T6"
        Me.T6.Size = New System.Drawing.Size(42, 21)
        Me.T6.TabIndex = 12
        Me.T6.Visible = False
        '
        'L6
        '
        Me.L6.AutoSize = True
        Me.L6.Location = New System.Drawing.Point(731, 438)
        Me.L6.Name = "L6"
        Me.L6.Size = New System.Drawing.Size(29, 12)
        Me.L6.TabIndex = 11
        Me.L6.Text = "上距"
        Me.L6.Visible = False
        '
        'T12
        '
        Me.T12.Location = New System.Drawing.Point(836, 204)
        Me.T12.Name = "T12"
        Me.T12.Size = New System.Drawing.Size(42, 21)
        Me.T12.TabIndex = 25
        Me.T12.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(801, 206)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "左距"
        Me.Label7.Visible = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(20, 343)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(602, 350)
        Me.Panel1.TabIndex = 26
        '
        'JXAdd
        '
        Me.JXAdd.Image = CType(resources.GetObject("JXAdd.Image"), System.Drawing.Image)
        Me.JXAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.JXAdd.Location = New System.Drawing.Point(35, 320)
        Me.JXAdd.Name = "JXAdd"
        Me.JXAdd.Size = New System.Drawing.Size(95, 30)
        Me.JXAdd.TabIndex = 35
        Me.JXAdd.Text = "增加新奖项"
        Me.JXAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.JXAdd, "点击增加新的奖项")
        Me.JXAdd.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(298, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "概率"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(350, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "实际数量"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(240, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 12)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "奖品数量"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(185, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "中奖声音"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(63, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 12)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "奖项名"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "序号"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.Label20.Location = New System.Drawing.Point(10, 15)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 12)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "软件运行方式"
        '
        'T13
        '
        Me.T13.AutoSize = True
        Me.T13.Location = New System.Drawing.Point(189, 12)
        Me.T13.Name = "T13"
        Me.T13.Size = New System.Drawing.Size(72, 16)
        Me.T13.TabIndex = 37
        Me.T13.Text = "全屏运行"
        Me.T13.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(671, 87)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 12)
        Me.Label21.TabIndex = 38
        Me.Label21.Text = "自动停止秒数"
        Me.Label21.Visible = False
        '
        'T14
        '
        Me.T14.Location = New System.Drawing.Point(753, 82)
        Me.T14.Name = "T14"
        Me.T14.Size = New System.Drawing.Size(42, 21)
        Me.T14.TabIndex = 39
        Me.T14.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(413, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 12)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "滚动速度"
        '
        'T15
        '
        Me.T15.Location = New System.Drawing.Point(472, 6)
        Me.T15.Name = "T15"
        Me.T15.Size = New System.Drawing.Size(42, 21)
        Me.T15.TabIndex = 41
        '
        'T16
        '
        Me.T16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T16.FormattingEnabled = True
        Me.T16.Items.AddRange(New Object() {"按实际奖品数出奖", "按概率出奖"})
        Me.T16.Location = New System.Drawing.Point(770, 8)
        Me.T16.Name = "T16"
        Me.T16.Size = New System.Drawing.Size(120, 20)
        Me.T16.TabIndex = 42
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(69, 44)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 12)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "主标题"
        '
        'T20
        '
        Me.T20.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T20.Location = New System.Drawing.Point(110, 41)
        Me.T20.Name = "T20"
        Me.T20.Size = New System.Drawing.Size(274, 21)
        Me.T20.TabIndex = 51
        '
        'FontDialog1
        '
        Me.FontDialog1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.FontDialog1.ShowColor = True
        '
        'T24
        '
        Me.T24.Location = New System.Drawing.Point(556, 39)
        Me.T24.Name = "T24"
        Me.T24.Size = New System.Drawing.Size(42, 21)
        Me.T24.TabIndex = 60
        Me.T24.Visible = False
        '
        'L24
        '
        Me.L24.AutoSize = True
        Me.L24.Location = New System.Drawing.Point(521, 41)
        Me.L24.Name = "L24"
        Me.L24.Size = New System.Drawing.Size(29, 12)
        Me.L24.TabIndex = 59
        Me.L24.Text = "左距"
        Me.L24.Visible = False
        '
        'T23
        '
        Me.T23.Location = New System.Drawing.Point(473, 38)
        Me.T23.Name = "T23"
        Me.T23.Size = New System.Drawing.Size(42, 21)
        Me.T23.TabIndex = 58
        Me.T23.Visible = False
        '
        'L23
        '
        Me.L23.AutoSize = True
        Me.L23.Location = New System.Drawing.Point(438, 42)
        Me.L23.Name = "L23"
        Me.L23.Size = New System.Drawing.Size(29, 12)
        Me.L23.TabIndex = 57
        Me.L23.Text = "上距"
        Me.L23.Visible = False
        '
        'T29
        '
        Me.T29.Location = New System.Drawing.Point(556, 64)
        Me.T29.Name = "T29"
        Me.T29.Size = New System.Drawing.Size(42, 21)
        Me.T29.TabIndex = 68
        Me.T29.Visible = False
        '
        'L29
        '
        Me.L29.AutoSize = True
        Me.L29.Location = New System.Drawing.Point(521, 66)
        Me.L29.Name = "L29"
        Me.L29.Size = New System.Drawing.Size(29, 12)
        Me.L29.TabIndex = 67
        Me.L29.Text = "左距"
        Me.L29.Visible = False
        '
        'T28
        '
        Me.T28.Location = New System.Drawing.Point(473, 63)
        Me.T28.Name = "T28"
        Me.T28.Size = New System.Drawing.Size(42, 21)
        Me.T28.TabIndex = 66
        Me.T28.Visible = False
        '
        'L28
        '
        Me.L28.AutoSize = True
        Me.L28.Location = New System.Drawing.Point(438, 67)
        Me.L28.Name = "L28"
        Me.L28.Size = New System.Drawing.Size(29, 12)
        Me.L28.TabIndex = 65
        Me.L28.Text = "上距"
        Me.L28.Visible = False
        '
        'T25
        '
        Me.T25.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T25.Location = New System.Drawing.Point(110, 66)
        Me.T25.Name = "T25"
        Me.T25.Size = New System.Drawing.Size(274, 21)
        Me.T25.TabIndex = 62
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(69, 69)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(41, 12)
        Me.Label30.TabIndex = 61
        Me.Label30.Text = "副标题"
        '
        'T22
        '
        Me.T22.AutoSize = True
        Me.T22.Location = New System.Drawing.Point(92, 12)
        Me.T22.Name = "T22"
        Me.T22.Size = New System.Drawing.Size(96, 16)
        Me.T22.TabIndex = 69
        Me.T22.Text = "启动自动运行"
        Me.T22.UseVisualStyleBackColor = True
        '
        'T27
        '
        Me.T27.AutoSize = True
        Me.T27.Location = New System.Drawing.Point(10, 5)
        Me.T27.Name = "T27"
        Me.T27.Size = New System.Drawing.Size(192, 16)
        Me.T27.TabIndex = 71
        Me.T27.Text = "是否需要提交数据才能参与抽奖"
        Me.T27.UseVisualStyleBackColor = True
        '
        'B26
        '
        Me.B26.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.B26.Image = CType(resources.GetObject("B26.Image"), System.Drawing.Image)
        Me.B26.Location = New System.Drawing.Point(394, 63)
        Me.B26.Name = "B26"
        Me.B26.Size = New System.Drawing.Size(25, 25)
        Me.B26.TabIndex = 63
        Me.ToolTip1.SetToolTip(Me.B26, "设置副标题字体")
        Me.B26.UseVisualStyleBackColor = True
        '
        'B21
        '
        Me.B21.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.B21.Image = CType(resources.GetObject("B21.Image"), System.Drawing.Image)
        Me.B21.Location = New System.Drawing.Point(394, 38)
        Me.B21.Name = "B21"
        Me.B21.Size = New System.Drawing.Size(25, 25)
        Me.B21.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.B21, "设置主标题字体")
        Me.B21.UseVisualStyleBackColor = True
        '
        'B4
        '
        Me.B4.Image = CType(resources.GetObject("B4.Image"), System.Drawing.Image)
        Me.B4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.B4.Location = New System.Drawing.Point(798, 122)
        Me.B4.Name = "B4"
        Me.B4.Size = New System.Drawing.Size(105, 25)
        Me.B4.TabIndex = 44
        Me.B4.Text = "滚动音乐"
        Me.ToolTip1.SetToolTip(Me.B4, "设置滚动声音")
        Me.B4.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(743, 160)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 45)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "背景图片"
        Me.ToolTip1.SetToolTip(Me.Button1, "设置背景图片")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SR1
        '
        Me.SR1.AutoSize = True
        Me.SR1.Location = New System.Drawing.Point(16, 122)
        Me.SR1.Name = "SR1"
        Me.SR1.Size = New System.Drawing.Size(15, 14)
        Me.SR1.TabIndex = 72
        Me.SR1.UseVisualStyleBackColor = True
        '
        'SR2
        '
        Me.SR2.AutoSize = True
        Me.SR2.Location = New System.Drawing.Point(16, 145)
        Me.SR2.Name = "SR2"
        Me.SR2.Size = New System.Drawing.Size(15, 14)
        Me.SR2.TabIndex = 73
        Me.SR2.UseVisualStyleBackColor = True
        '
        'SR3
        '
        Me.SR3.AutoSize = True
        Me.SR3.Location = New System.Drawing.Point(16, 168)
        Me.SR3.Name = "SR3"
        Me.SR3.Size = New System.Drawing.Size(15, 14)
        Me.SR3.TabIndex = 74
        Me.SR3.UseVisualStyleBackColor = True
        '
        'SR4
        '
        Me.SR4.AutoSize = True
        Me.SR4.Location = New System.Drawing.Point(16, 191)
        Me.SR4.Name = "SR4"
        Me.SR4.Size = New System.Drawing.Size(15, 14)
        Me.SR4.TabIndex = 75
        Me.SR4.UseVisualStyleBackColor = True
        '
        'SR4a
        '
        Me.SR4a.Location = New System.Drawing.Point(64, 190)
        Me.SR4a.Name = "SR4a"
        Me.SR4a.Size = New System.Drawing.Size(85, 21)
        Me.SR4a.TabIndex = 76
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(435, 100)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(29, 12)
        Me.Label32.TabIndex = 77
        Me.Label32.Text = "顺序"
        '
        'SR1b
        '
        Me.SR1b.Location = New System.Drawing.Point(436, 115)
        Me.SR1b.Name = "SR1b"
        Me.SR1b.Size = New System.Drawing.Size(52, 21)
        Me.SR1b.TabIndex = 78
        '
        'SR2b
        '
        Me.SR2b.Location = New System.Drawing.Point(437, 139)
        Me.SR2b.Name = "SR2b"
        Me.SR2b.Size = New System.Drawing.Size(52, 21)
        Me.SR2b.TabIndex = 80
        '
        'SR3b
        '
        Me.SR3b.Location = New System.Drawing.Point(436, 163)
        Me.SR3b.Name = "SR3b"
        Me.SR3b.Size = New System.Drawing.Size(52, 21)
        Me.SR3b.TabIndex = 82
        '
        'SR4b
        '
        Me.SR4b.Location = New System.Drawing.Point(436, 187)
        Me.SR4b.Name = "SR4b"
        Me.SR4b.Size = New System.Drawing.Size(52, 21)
        Me.SR4b.TabIndex = 84
        '
        'SR1a
        '
        Me.SR1a.Location = New System.Drawing.Point(64, 119)
        Me.SR1a.Name = "SR1a"
        Me.SR1a.Size = New System.Drawing.Size(85, 21)
        Me.SR1a.TabIndex = 85
        Me.SR1a.Text = "姓名"
        '
        'SR2a
        '
        Me.SR2a.Location = New System.Drawing.Point(64, 144)
        Me.SR2a.Name = "SR2a"
        Me.SR2a.Size = New System.Drawing.Size(85, 21)
        Me.SR2a.TabIndex = 86
        Me.SR2a.Text = "手机"
        '
        'SR3a
        '
        Me.SR3a.Location = New System.Drawing.Point(64, 168)
        Me.SR3a.Name = "SR3a"
        Me.SR3a.Size = New System.Drawing.Size(85, 21)
        Me.SR3a.TabIndex = 87
        Me.SR3a.Text = "身份证号"
        '
        'SR1c
        '
        Me.SR1c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SR1c.FormattingEnabled = True
        Me.SR1c.Items.AddRange(New Object() {"文本"})
        Me.SR1c.Location = New System.Drawing.Point(504, 114)
        Me.SR1c.Name = "SR1c"
        Me.SR1c.Size = New System.Drawing.Size(83, 20)
        Me.SR1c.TabIndex = 88
        '
        'SR2c
        '
        Me.SR2c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SR2c.FormattingEnabled = True
        Me.SR2c.Items.AddRange(New Object() {"手机"})
        Me.SR2c.Location = New System.Drawing.Point(505, 140)
        Me.SR2c.Name = "SR2c"
        Me.SR2c.Size = New System.Drawing.Size(83, 20)
        Me.SR2c.TabIndex = 89
        '
        'SR3c
        '
        Me.SR3c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SR3c.FormattingEnabled = True
        Me.SR3c.Items.AddRange(New Object() {"身份证"})
        Me.SR3c.Location = New System.Drawing.Point(504, 164)
        Me.SR3c.Name = "SR3c"
        Me.SR3c.Size = New System.Drawing.Size(83, 20)
        Me.SR3c.TabIndex = 90
        '
        'SR4c
        '
        Me.SR4c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SR4c.FormattingEnabled = True
        Me.SR4c.Items.AddRange(New Object() {"文本"})
        Me.SR4c.Location = New System.Drawing.Point(504, 187)
        Me.SR4c.Name = "SR4c"
        Me.SR4c.Size = New System.Drawing.Size(83, 20)
        Me.SR4c.TabIndex = 91
        '
        'T30
        '
        Me.T30.AutoSize = True
        Me.T30.Location = New System.Drawing.Point(598, 145)
        Me.T30.Name = "T30"
        Me.T30.Size = New System.Drawing.Size(72, 16)
        Me.T30.TabIndex = 92
        Me.T30.Text = "允许重复"
        Me.T30.UseVisualStyleBackColor = True
        '
        'T31
        '
        Me.T31.AutoSize = True
        Me.T31.Location = New System.Drawing.Point(597, 164)
        Me.T31.Name = "T31"
        Me.T31.Size = New System.Drawing.Size(72, 16)
        Me.T31.TabIndex = 93
        Me.T31.Text = "允许重复"
        Me.T31.UseVisualStyleBackColor = True
        '
        'T32
        '
        Me.T32.Location = New System.Drawing.Point(83, 24)
        Me.T32.Name = "T32"
        Me.T32.Size = New System.Drawing.Size(147, 21)
        Me.T32.TabIndex = 94
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(233, 28)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(101, 12)
        Me.Label37.TabIndex = 97
        Me.Label37.Text = "每人参加抽奖次数"
        '
        'T33
        '
        Me.T33.Location = New System.Drawing.Point(340, 24)
        Me.T33.Name = "T33"
        Me.T33.Size = New System.Drawing.Size(48, 21)
        Me.T33.TabIndex = 96
        '
        'T34
        '
        Me.T34.AutoSize = True
        Me.T34.Location = New System.Drawing.Point(13, 5)
        Me.T34.Name = "T34"
        Me.T34.Size = New System.Drawing.Size(132, 16)
        Me.T34.TabIndex = 98
        Me.T34.Text = "是否显示中奖提示框"
        Me.T34.UseVisualStyleBackColor = True
        '
        'T35
        '
        Me.T35.Location = New System.Drawing.Point(86, 23)
        Me.T35.Name = "T35"
        Me.T35.Size = New System.Drawing.Size(137, 21)
        Me.T35.TabIndex = 99
        '
        'T37
        '
        Me.T37.Location = New System.Drawing.Point(229, 2)
        Me.T37.Name = "T37"
        Me.T37.Size = New System.Drawing.Size(35, 21)
        Me.T37.TabIndex = 102
        '
        'T36
        '
        Me.T36.AutoSize = True
        Me.T36.Location = New System.Drawing.Point(151, 5)
        Me.T36.Name = "T36"
        Me.T36.Size = New System.Drawing.Size(72, 16)
        Me.T36.TabIndex = 101
        Me.T36.Text = "自动关闭"
        Me.T36.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(271, 6)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(17, 12)
        Me.Label39.TabIndex = 103
        Me.Label39.Text = "秒"
        '
        'T41
        '
        Me.T41.Location = New System.Drawing.Point(379, 50)
        Me.T41.Name = "T41"
        Me.T41.Size = New System.Drawing.Size(33, 21)
        Me.T41.TabIndex = 111
        Me.T41.Visible = False
        '
        'L41
        '
        Me.L41.AutoSize = True
        Me.L41.Location = New System.Drawing.Point(335, 52)
        Me.L41.Name = "L41"
        Me.L41.Size = New System.Drawing.Size(29, 12)
        Me.L41.TabIndex = 110
        Me.L41.Text = "左距"
        Me.L41.Visible = False
        '
        'T40
        '
        Me.T40.Location = New System.Drawing.Point(296, 49)
        Me.T40.Name = "T40"
        Me.T40.Size = New System.Drawing.Size(33, 21)
        Me.T40.TabIndex = 109
        Me.T40.Visible = False
        '
        'L40
        '
        Me.L40.AutoSize = True
        Me.L40.Location = New System.Drawing.Point(252, 53)
        Me.L40.Name = "L40"
        Me.L40.Size = New System.Drawing.Size(29, 12)
        Me.L40.TabIndex = 108
        Me.L40.Text = "上距"
        Me.L40.Visible = False
        '
        'T39
        '
        Me.T39.Location = New System.Drawing.Point(208, 48)
        Me.T39.Name = "T39"
        Me.T39.Size = New System.Drawing.Size(33, 21)
        Me.T39.TabIndex = 107
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(164, 50)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(29, 12)
        Me.Label42.TabIndex = 106
        Me.Label42.Text = "高度"
        '
        'T38
        '
        Me.T38.Location = New System.Drawing.Point(125, 47)
        Me.T38.Name = "T38"
        Me.T38.Size = New System.Drawing.Size(33, 21)
        Me.T38.TabIndex = 105
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(89, 51)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(29, 12)
        Me.Label43.TabIndex = 104
        Me.Label43.Text = "宽度"
        '
        'T43
        '
        Me.T43.Location = New System.Drawing.Point(354, 8)
        Me.T43.Name = "T43"
        Me.T43.Size = New System.Drawing.Size(42, 21)
        Me.T43.TabIndex = 115
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(333, 12)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(17, 12)
        Me.Label31.TabIndex = 114
        Me.Label31.Text = "高"
        '
        'T42
        '
        Me.T42.Location = New System.Drawing.Point(287, 8)
        Me.T42.Name = "T42"
        Me.T42.Size = New System.Drawing.Size(42, 21)
        Me.T42.TabIndex = 113
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(267, 13)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(17, 12)
        Me.Label44.TabIndex = 112
        Me.Label44.Text = "宽"
        '
        'SR5c
        '
        Me.SR5c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SR5c.FormattingEnabled = True
        Me.SR5c.Items.AddRange(New Object() {"公式"})
        Me.SR5c.Location = New System.Drawing.Point(504, 212)
        Me.SR5c.Name = "SR5c"
        Me.SR5c.Size = New System.Drawing.Size(83, 20)
        Me.SR5c.TabIndex = 119
        '
        'SR5b
        '
        Me.SR5b.Location = New System.Drawing.Point(436, 212)
        Me.SR5b.Name = "SR5b"
        Me.SR5b.Size = New System.Drawing.Size(52, 21)
        Me.SR5b.TabIndex = 118
        '
        'SR5a
        '
        Me.SR5a.Location = New System.Drawing.Point(64, 213)
        Me.SR5a.Name = "SR5a"
        Me.SR5a.Size = New System.Drawing.Size(85, 21)
        Me.SR5a.TabIndex = 117
        '
        'SR5
        '
        Me.SR5.AutoSize = True
        Me.SR5.Location = New System.Drawing.Point(15, 215)
        Me.SR5.Name = "SR5"
        Me.SR5.Size = New System.Drawing.Size(15, 14)
        Me.SR5.TabIndex = 116
        Me.SR5.UseVisualStyleBackColor = True
        '
        'T44
        '
        Me.T44.Location = New System.Drawing.Point(598, 212)
        Me.T44.Name = "T44"
        Me.T44.Size = New System.Drawing.Size(250, 21)
        Me.T44.TabIndex = 121
        '
        'SR1d
        '
        Me.SR1d.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.SR1d.Image = CType(resources.GetObject("SR1d.Image"), System.Drawing.Image)
        Me.SR1d.Location = New System.Drawing.Point(37, 115)
        Me.SR1d.Name = "SR1d"
        Me.SR1d.Size = New System.Drawing.Size(25, 25)
        Me.SR1d.TabIndex = 122
        Me.ToolTip1.SetToolTip(Me.SR1d, "设置标签字体")
        Me.SR1d.UseVisualStyleBackColor = True
        '
        'SR2d
        '
        Me.SR2d.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.SR2d.Image = CType(resources.GetObject("SR2d.Image"), System.Drawing.Image)
        Me.SR2d.Location = New System.Drawing.Point(37, 139)
        Me.SR2d.Name = "SR2d"
        Me.SR2d.Size = New System.Drawing.Size(25, 25)
        Me.SR2d.TabIndex = 123
        Me.ToolTip1.SetToolTip(Me.SR2d, "设置标签字体")
        Me.SR2d.UseVisualStyleBackColor = True
        '
        'SR3d
        '
        Me.SR3d.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.SR3d.Image = CType(resources.GetObject("SR3d.Image"), System.Drawing.Image)
        Me.SR3d.Location = New System.Drawing.Point(37, 163)
        Me.SR3d.Name = "SR3d"
        Me.SR3d.Size = New System.Drawing.Size(25, 25)
        Me.SR3d.TabIndex = 124
        Me.ToolTip1.SetToolTip(Me.SR3d, "设置标签字体")
        Me.SR3d.UseVisualStyleBackColor = True
        '
        'SR4d
        '
        Me.SR4d.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.SR4d.Image = CType(resources.GetObject("SR4d.Image"), System.Drawing.Image)
        Me.SR4d.Location = New System.Drawing.Point(37, 187)
        Me.SR4d.Name = "SR4d"
        Me.SR4d.Size = New System.Drawing.Size(25, 25)
        Me.SR4d.TabIndex = 125
        Me.ToolTip1.SetToolTip(Me.SR4d, "设置标签字体")
        Me.SR4d.UseVisualStyleBackColor = True
        '
        'SR5d
        '
        Me.SR5d.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.SR5d.Image = CType(resources.GetObject("SR5d.Image"), System.Drawing.Image)
        Me.SR5d.Location = New System.Drawing.Point(37, 211)
        Me.SR5d.Name = "SR5d"
        Me.SR5d.Size = New System.Drawing.Size(25, 25)
        Me.SR5d.TabIndex = 126
        Me.ToolTip1.SetToolTip(Me.SR5d, "设置标签字体")
        Me.SR5d.UseVisualStyleBackColor = True
        '
        'SR5e
        '
        Me.SR5e.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.SR5e.Image = CType(resources.GetObject("SR5e.Image"), System.Drawing.Image)
        Me.SR5e.Location = New System.Drawing.Point(153, 211)
        Me.SR5e.Name = "SR5e"
        Me.SR5e.Size = New System.Drawing.Size(25, 25)
        Me.SR5e.TabIndex = 131
        Me.ToolTip1.SetToolTip(Me.SR5e, "设置输入框内容字体")
        Me.SR5e.UseVisualStyleBackColor = True
        '
        'SR4e
        '
        Me.SR4e.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.SR4e.Image = CType(resources.GetObject("SR4e.Image"), System.Drawing.Image)
        Me.SR4e.Location = New System.Drawing.Point(153, 187)
        Me.SR4e.Name = "SR4e"
        Me.SR4e.Size = New System.Drawing.Size(25, 25)
        Me.SR4e.TabIndex = 130
        Me.ToolTip1.SetToolTip(Me.SR4e, "设置输入框内容字体")
        Me.SR4e.UseVisualStyleBackColor = True
        '
        'SR3e
        '
        Me.SR3e.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.SR3e.Image = CType(resources.GetObject("SR3e.Image"), System.Drawing.Image)
        Me.SR3e.Location = New System.Drawing.Point(153, 163)
        Me.SR3e.Name = "SR3e"
        Me.SR3e.Size = New System.Drawing.Size(25, 25)
        Me.SR3e.TabIndex = 129
        Me.ToolTip1.SetToolTip(Me.SR3e, "设置输入框内容字体")
        Me.SR3e.UseVisualStyleBackColor = True
        '
        'SR2e
        '
        Me.SR2e.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.SR2e.Image = CType(resources.GetObject("SR2e.Image"), System.Drawing.Image)
        Me.SR2e.Location = New System.Drawing.Point(153, 139)
        Me.SR2e.Name = "SR2e"
        Me.SR2e.Size = New System.Drawing.Size(25, 25)
        Me.SR2e.TabIndex = 128
        Me.ToolTip1.SetToolTip(Me.SR2e, "设置输入框内容字体")
        Me.SR2e.UseVisualStyleBackColor = True
        '
        'SR1e
        '
        Me.SR1e.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.SR1e.Image = CType(resources.GetObject("SR1e.Image"), System.Drawing.Image)
        Me.SR1e.Location = New System.Drawing.Point(153, 115)
        Me.SR1e.Name = "SR1e"
        Me.SR1e.Size = New System.Drawing.Size(25, 25)
        Me.SR1e.TabIndex = 127
        Me.ToolTip1.SetToolTip(Me.SR1e, "设置输入框内容字体")
        Me.SR1e.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 49)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(917, 267)
        Me.TabControl1.TabIndex = 132
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label114)
        Me.TabPage1.Controls.Add(Me.T144)
        Me.TabPage1.Controls.Add(Me.Label112)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.T128)
        Me.TabPage1.Controls.Add(Me.T127)
        Me.TabPage1.Controls.Add(Me.Button13)
        Me.TabPage1.Controls.Add(Me.T121)
        Me.TabPage1.Controls.Add(Me.Button12)
        Me.TabPage1.Controls.Add(Me.L123)
        Me.TabPage1.Controls.Add(Me.T123)
        Me.TabPage1.Controls.Add(Me.L124)
        Me.TabPage1.Controls.Add(Me.T124)
        Me.TabPage1.Controls.Add(Me.L125)
        Me.TabPage1.Controls.Add(Me.T125)
        Me.TabPage1.Controls.Add(Me.L126)
        Me.TabPage1.Controls.Add(Me.T126)
        Me.TabPage1.Controls.Add(Me.T107b)
        Me.TabPage1.Controls.Add(Me.T107a)
        Me.TabPage1.Controls.Add(Me.T106)
        Me.TabPage1.Controls.Add(Me.Label91)
        Me.TabPage1.Controls.Add(Me.T57)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.L59)
        Me.TabPage1.Controls.Add(Me.T59)
        Me.TabPage1.Controls.Add(Me.L60)
        Me.TabPage1.Controls.Add(Me.T60)
        Me.TabPage1.Controls.Add(Me.L61)
        Me.TabPage1.Controls.Add(Me.T61)
        Me.TabPage1.Controls.Add(Me.L62)
        Me.TabPage1.Controls.Add(Me.T62)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.T2)
        Me.TabPage1.Controls.Add(Me.T43)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.T42)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.T12)
        Me.TabPage1.Controls.Add(Me.T13)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.T14)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.T15)
        Me.TabPage1.Controls.Add(Me.T16)
        Me.TabPage1.Controls.Add(Me.B4)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.T20)
        Me.TabPage1.Controls.Add(Me.B21)
        Me.TabPage1.Controls.Add(Me.L23)
        Me.TabPage1.Controls.Add(Me.T23)
        Me.TabPage1.Controls.Add(Me.L24)
        Me.TabPage1.Controls.Add(Me.T24)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.T25)
        Me.TabPage1.Controls.Add(Me.B26)
        Me.TabPage1.Controls.Add(Me.L28)
        Me.TabPage1.Controls.Add(Me.T28)
        Me.TabPage1.Controls.Add(Me.L29)
        Me.TabPage1.Controls.Add(Me.T29)
        Me.TabPage1.Controls.Add(Me.T22)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(909, 241)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "基础设置"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(711, 37)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(53, 12)
        Me.Label114.TabIndex = 336
        Me.Label114.Text = "滚动名单"
        '
        'T144
        '
        Me.T144.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T144.FormattingEnabled = True
        Me.T144.Items.AddRange(New Object() {"全部", "剩余"})
        Me.T144.Location = New System.Drawing.Point(770, 34)
        Me.T144.Name = "T144"
        Me.T144.Size = New System.Drawing.Size(120, 20)
        Me.T144.TabIndex = 335
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(518, 11)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(125, 12)
        Me.Label112.TabIndex = 334
        Me.Label112.Text = "（数字越小速度越快）"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(801, 86)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 332
        Me.Label9.Text = "单位（秒）"
        Me.Label9.Visible = False
        '
        'T128
        '
        Me.T128.AutoSize = True
        Me.T128.Location = New System.Drawing.Point(19, 66)
        Me.T128.Name = "T128"
        Me.T128.Size = New System.Drawing.Size(48, 16)
        Me.T128.TabIndex = 313
        Me.T128.Text = "显示"
        Me.T128.UseVisualStyleBackColor = True
        '
        'T127
        '
        Me.T127.AutoSize = True
        Me.T127.Location = New System.Drawing.Point(19, 43)
        Me.T127.Name = "T127"
        Me.T127.Size = New System.Drawing.Size(48, 16)
        Me.T127.TabIndex = 312
        Me.T127.Text = "显示"
        Me.T127.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Image = CType(resources.GetObject("Button13.Image"), System.Drawing.Image)
        Me.Button13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button13.Location = New System.Drawing.Point(678, 122)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(105, 25)
        Me.Button13.TabIndex = 310
        Me.Button13.Text = "启动音乐"
        Me.ToolTip1.SetToolTip(Me.Button13, "设置开启抽奖页面播放的音乐")
        Me.Button13.UseVisualStyleBackColor = True
        '
        'T121
        '
        Me.T121.AutoSize = True
        Me.T121.Location = New System.Drawing.Point(337, 103)
        Me.T121.Name = "T121"
        Me.T121.Size = New System.Drawing.Size(48, 16)
        Me.T121.TabIndex = 308
        Me.T121.Text = "显示"
        Me.T121.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(391, 102)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(70, 45)
        Me.Button12.TabIndex = 299
        Me.Button12.Text = "Logo图片"
        Me.ToolTip1.SetToolTip(Me.Button12, "设置抽奖按钮开始时显示的图片")
        Me.Button12.UseVisualStyleBackColor = True
        '
        'L123
        '
        Me.L123.AutoSize = True
        Me.L123.Location = New System.Drawing.Point(472, 110)
        Me.L123.Name = "L123"
        Me.L123.Size = New System.Drawing.Size(29, 12)
        Me.L123.TabIndex = 300
        Me.L123.Text = "宽度"
        '
        'T123
        '
        Me.T123.Location = New System.Drawing.Point(507, 104)
        Me.T123.Name = "T123"
        Me.T123.Size = New System.Drawing.Size(42, 21)
        Me.T123.TabIndex = 301
        '
        'L124
        '
        Me.L124.AutoSize = True
        Me.L124.Location = New System.Drawing.Point(475, 135)
        Me.L124.Name = "L124"
        Me.L124.Size = New System.Drawing.Size(29, 12)
        Me.L124.TabIndex = 302
        Me.L124.Text = "高度"
        '
        'T124
        '
        Me.T124.Location = New System.Drawing.Point(507, 131)
        Me.T124.Name = "T124"
        Me.T124.Size = New System.Drawing.Size(42, 21)
        Me.T124.TabIndex = 303
        '
        'L125
        '
        Me.L125.AutoSize = True
        Me.L125.Location = New System.Drawing.Point(555, 107)
        Me.L125.Name = "L125"
        Me.L125.Size = New System.Drawing.Size(29, 12)
        Me.L125.TabIndex = 304
        Me.L125.Text = "上距"
        Me.L125.Visible = False
        '
        'T125
        '
        Me.T125.Location = New System.Drawing.Point(590, 102)
        Me.T125.Name = "T125"
        Me.T125.Size = New System.Drawing.Size(42, 21)
        Me.T125.TabIndex = 305
        Me.T125.Visible = False
        '
        'L126
        '
        Me.L126.AutoSize = True
        Me.L126.Location = New System.Drawing.Point(554, 134)
        Me.L126.Name = "L126"
        Me.L126.Size = New System.Drawing.Size(29, 12)
        Me.L126.TabIndex = 306
        Me.L126.Text = "左距"
        Me.L126.Visible = False
        '
        'T126
        '
        Me.T126.Location = New System.Drawing.Point(589, 129)
        Me.T126.Name = "T126"
        Me.T126.Size = New System.Drawing.Size(42, 21)
        Me.T126.TabIndex = 307
        Me.T126.Visible = False
        '
        'T107b
        '
        Me.T107b.AutoSize = True
        Me.T107b.Location = New System.Drawing.Point(759, 38)
        Me.T107b.Name = "T107b"
        Me.T107b.Size = New System.Drawing.Size(59, 16)
        Me.T107b.TabIndex = 179
        Me.T107b.TabStop = True
        Me.T107b.Text = "指针转"
        Me.T107b.UseVisualStyleBackColor = True
        Me.T107b.Visible = False
        '
        'T107a
        '
        Me.T107a.AutoSize = True
        Me.T107a.Location = New System.Drawing.Point(677, 37)
        Me.T107a.Name = "T107a"
        Me.T107a.Size = New System.Drawing.Size(59, 16)
        Me.T107a.TabIndex = 178
        Me.T107a.TabStop = True
        Me.T107a.Text = "转盘转"
        Me.T107a.UseVisualStyleBackColor = True
        Me.T107a.Visible = False
        '
        'T106
        '
        Me.T106.AutoSize = True
        Me.T106.Location = New System.Drawing.Point(677, 63)
        Me.T106.Name = "T106"
        Me.T106.Size = New System.Drawing.Size(120, 16)
        Me.T106.TabIndex = 177
        Me.T106.Text = "启动自动停止功能"
        Me.ToolTip1.SetToolTip(Me.T106, "启动自动停止功能（选择后软件将会自动停止）")
        Me.T106.UseVisualStyleBackColor = True
        Me.T106.Visible = False
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(711, 13)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(53, 12)
        Me.Label91.TabIndex = 176
        Me.Label91.Text = "出奖方式"
        '
        'T57
        '
        Me.T57.AutoSize = True
        Me.T57.Location = New System.Drawing.Point(11, 111)
        Me.T57.Name = "T57"
        Me.T57.Size = New System.Drawing.Size(48, 16)
        Me.T57.TabIndex = 175
        Me.T57.Text = "显示"
        Me.T57.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(62, 101)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(70, 35)
        Me.Button4.TabIndex = 118
        Me.Button4.Text = "抽奖按钮"
        Me.ToolTip1.SetToolTip(Me.Button4, "设置抽奖按钮图片")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'L59
        '
        Me.L59.AutoSize = True
        Me.L59.Location = New System.Drawing.Point(142, 105)
        Me.L59.Name = "L59"
        Me.L59.Size = New System.Drawing.Size(29, 12)
        Me.L59.TabIndex = 119
        Me.L59.Text = "宽度"
        '
        'T59
        '
        Me.T59.Location = New System.Drawing.Point(177, 101)
        Me.T59.Name = "T59"
        Me.T59.Size = New System.Drawing.Size(42, 21)
        Me.T59.TabIndex = 120
        '
        'L60
        '
        Me.L60.AutoSize = True
        Me.L60.Location = New System.Drawing.Point(145, 130)
        Me.L60.Name = "L60"
        Me.L60.Size = New System.Drawing.Size(29, 12)
        Me.L60.TabIndex = 121
        Me.L60.Text = "高度"
        '
        'T60
        '
        Me.T60.Location = New System.Drawing.Point(177, 128)
        Me.T60.Name = "T60"
        Me.T60.Size = New System.Drawing.Size(42, 21)
        Me.T60.TabIndex = 122
        '
        'L61
        '
        Me.L61.AutoSize = True
        Me.L61.Location = New System.Drawing.Point(234, 105)
        Me.L61.Name = "L61"
        Me.L61.Size = New System.Drawing.Size(29, 12)
        Me.L61.TabIndex = 123
        Me.L61.Text = "上距"
        Me.L61.Visible = False
        '
        'T61
        '
        Me.T61.Location = New System.Drawing.Point(269, 101)
        Me.T61.Name = "T61"
        Me.T61.Size = New System.Drawing.Size(42, 21)
        Me.T61.TabIndex = 124
        Me.T61.Visible = False
        '
        'L62
        '
        Me.L62.AutoSize = True
        Me.L62.Location = New System.Drawing.Point(234, 129)
        Me.L62.Name = "L62"
        Me.L62.Size = New System.Drawing.Size(29, 12)
        Me.L62.TabIndex = 125
        Me.L62.Text = "左距"
        Me.L62.Visible = False
        '
        'T62
        '
        Me.T62.Location = New System.Drawing.Point(269, 127)
        Me.T62.Name = "T62"
        Me.T62.Size = New System.Drawing.Size(42, 21)
        Me.T62.TabIndex = 126
        Me.T62.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.T105)
        Me.TabPage2.Controls.Add(Me.T104)
        Me.TabPage2.Controls.Add(Me.T98)
        Me.TabPage2.Controls.Add(Me.T72)
        Me.TabPage2.Controls.Add(Me.L70)
        Me.TabPage2.Controls.Add(Me.T70)
        Me.TabPage2.Controls.Add(Me.L71)
        Me.TabPage2.Controls.Add(Me.T71)
        Me.TabPage2.Controls.Add(Me.T69)
        Me.TabPage2.Controls.Add(Me.Label69)
        Me.TabPage2.Controls.Add(Me.T68)
        Me.TabPage2.Controls.Add(Me.Label70)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.L65)
        Me.TabPage2.Controls.Add(Me.T65)
        Me.TabPage2.Controls.Add(Me.L66)
        Me.TabPage2.Controls.Add(Me.T66)
        Me.TabPage2.Controls.Add(Me.T64)
        Me.TabPage2.Controls.Add(Me.T63)
        Me.TabPage2.Controls.Add(Me.L55)
        Me.TabPage2.Controls.Add(Me.T55)
        Me.TabPage2.Controls.Add(Me.L56)
        Me.TabPage2.Controls.Add(Me.T56)
        Me.TabPage2.Controls.Add(Me.T54)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.T53)
        Me.TabPage2.Controls.Add(Me.Label59)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.L50)
        Me.TabPage2.Controls.Add(Me.T50)
        Me.TabPage2.Controls.Add(Me.L51)
        Me.TabPage2.Controls.Add(Me.T51)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.T48)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.T47)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.T46)
        Me.TabPage2.Controls.Add(Me.T45)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.SR5j)
        Me.TabPage2.Controls.Add(Me.SR4j)
        Me.TabPage2.Controls.Add(Me.SR3j)
        Me.TabPage2.Controls.Add(Me.SR2j)
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Controls.Add(Me.SR1j)
        Me.TabPage2.Controls.Add(Me.SR5i)
        Me.TabPage2.Controls.Add(Me.SR4i)
        Me.TabPage2.Controls.Add(Me.SR3i)
        Me.TabPage2.Controls.Add(Me.SR2i)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.SR1i)
        Me.TabPage2.Controls.Add(Me.SR5h)
        Me.TabPage2.Controls.Add(Me.SR4h)
        Me.TabPage2.Controls.Add(Me.SR3h)
        Me.TabPage2.Controls.Add(Me.SR2h)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.SR1h)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.Label57)
        Me.TabPage2.Controls.Add(Me.Label56)
        Me.TabPage2.Controls.Add(Me.SR5f)
        Me.TabPage2.Controls.Add(Me.SR5g)
        Me.TabPage2.Controls.Add(Me.SR4f)
        Me.TabPage2.Controls.Add(Me.SR4g)
        Me.TabPage2.Controls.Add(Me.SR3f)
        Me.TabPage2.Controls.Add(Me.SR3g)
        Me.TabPage2.Controls.Add(Me.SR2f)
        Me.TabPage2.Controls.Add(Me.SR2g)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.SR1f)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Controls.Add(Me.SR1g)
        Me.TabPage2.Controls.Add(Me.T27)
        Me.TabPage2.Controls.Add(Me.SR5e)
        Me.TabPage2.Controls.Add(Me.SR1)
        Me.TabPage2.Controls.Add(Me.SR4e)
        Me.TabPage2.Controls.Add(Me.SR2)
        Me.TabPage2.Controls.Add(Me.SR3e)
        Me.TabPage2.Controls.Add(Me.SR3)
        Me.TabPage2.Controls.Add(Me.SR2e)
        Me.TabPage2.Controls.Add(Me.SR4)
        Me.TabPage2.Controls.Add(Me.SR1e)
        Me.TabPage2.Controls.Add(Me.SR4a)
        Me.TabPage2.Controls.Add(Me.SR5d)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.SR4d)
        Me.TabPage2.Controls.Add(Me.SR1b)
        Me.TabPage2.Controls.Add(Me.SR3d)
        Me.TabPage2.Controls.Add(Me.SR2d)
        Me.TabPage2.Controls.Add(Me.SR2b)
        Me.TabPage2.Controls.Add(Me.SR1d)
        Me.TabPage2.Controls.Add(Me.T44)
        Me.TabPage2.Controls.Add(Me.SR3b)
        Me.TabPage2.Controls.Add(Me.SR5c)
        Me.TabPage2.Controls.Add(Me.SR4b)
        Me.TabPage2.Controls.Add(Me.SR5b)
        Me.TabPage2.Controls.Add(Me.SR1a)
        Me.TabPage2.Controls.Add(Me.SR5a)
        Me.TabPage2.Controls.Add(Me.SR2a)
        Me.TabPage2.Controls.Add(Me.SR5)
        Me.TabPage2.Controls.Add(Me.SR3a)
        Me.TabPage2.Controls.Add(Me.SR1c)
        Me.TabPage2.Controls.Add(Me.SR2c)
        Me.TabPage2.Controls.Add(Me.SR3c)
        Me.TabPage2.Controls.Add(Me.SR4c)
        Me.TabPage2.Controls.Add(Me.T30)
        Me.TabPage2.Controls.Add(Me.T31)
        Me.TabPage2.Controls.Add(Me.T32)
        Me.TabPage2.Controls.Add(Me.T33)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(909, 241)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "互动设置"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'T105
        '
        Me.T105.AutoSize = True
        Me.T105.Location = New System.Drawing.Point(598, 116)
        Me.T105.Name = "T105"
        Me.T105.Size = New System.Drawing.Size(72, 16)
        Me.T105.TabIndex = 218
        Me.T105.Text = "允许重复"
        Me.T105.UseVisualStyleBackColor = True
        '
        'T104
        '
        Me.T104.AutoSize = True
        Me.T104.Location = New System.Drawing.Point(597, 189)
        Me.T104.Name = "T104"
        Me.T104.Size = New System.Drawing.Size(72, 16)
        Me.T104.TabIndex = 217
        Me.T104.Text = "允许重复"
        Me.T104.UseVisualStyleBackColor = True
        '
        'T98
        '
        Me.T98.FormattingEnabled = True
        Me.T98.Items.AddRange(New Object() {"自适应", "正常", "平铺", "居中", "拉伸"})
        Me.T98.Location = New System.Drawing.Point(833, 7)
        Me.T98.Name = "T98"
        Me.T98.Size = New System.Drawing.Size(68, 20)
        Me.T98.TabIndex = 216
        '
        'T72
        '
        Me.T72.AutoSize = True
        Me.T72.Location = New System.Drawing.Point(255, 50)
        Me.T72.Name = "T72"
        Me.T72.Size = New System.Drawing.Size(48, 16)
        Me.T72.TabIndex = 215
        Me.T72.Text = "显示"
        Me.T72.UseVisualStyleBackColor = True
        '
        'L70
        '
        Me.L70.AutoSize = True
        Me.L70.Location = New System.Drawing.Point(462, 55)
        Me.L70.Name = "L70"
        Me.L70.Size = New System.Drawing.Size(29, 12)
        Me.L70.TabIndex = 211
        Me.L70.Text = "上距"
        Me.L70.Visible = False
        '
        'T70
        '
        Me.T70.Location = New System.Drawing.Point(497, 51)
        Me.T70.Name = "T70"
        Me.T70.Size = New System.Drawing.Size(42, 21)
        Me.T70.TabIndex = 212
        Me.T70.Visible = False
        '
        'L71
        '
        Me.L71.AutoSize = True
        Me.L71.Location = New System.Drawing.Point(462, 78)
        Me.L71.Name = "L71"
        Me.L71.Size = New System.Drawing.Size(29, 12)
        Me.L71.TabIndex = 213
        Me.L71.Text = "左距"
        Me.L71.Visible = False
        '
        'T71
        '
        Me.T71.Location = New System.Drawing.Point(497, 76)
        Me.T71.Name = "T71"
        Me.T71.Size = New System.Drawing.Size(42, 21)
        Me.T71.TabIndex = 214
        Me.T71.Visible = False
        '
        'T69
        '
        Me.T69.Location = New System.Drawing.Point(406, 74)
        Me.T69.Name = "T69"
        Me.T69.Size = New System.Drawing.Size(42, 21)
        Me.T69.TabIndex = 210
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(385, 78)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(17, 12)
        Me.Label69.TabIndex = 209
        Me.Label69.Text = "高"
        '
        'T68
        '
        Me.T68.Location = New System.Drawing.Point(406, 50)
        Me.T68.Name = "T68"
        Me.T68.Size = New System.Drawing.Size(42, 21)
        Me.T68.TabIndex = 208
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(386, 55)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(17, 12)
        Me.Label70.TabIndex = 207
        Me.Label70.Text = "宽"
        '
        'Button5
        '
        Me.Button5.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(302, 51)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(70, 35)
        Me.Button5.TabIndex = 206
        Me.Button5.Text = "关闭按钮"
        Me.ToolTip1.SetToolTip(Me.Button5, "设置用户输入区关闭按钮图片")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'L65
        '
        Me.L65.AutoSize = True
        Me.L65.Location = New System.Drawing.Point(560, 29)
        Me.L65.Name = "L65"
        Me.L65.Size = New System.Drawing.Size(29, 12)
        Me.L65.TabIndex = 200
        Me.L65.Text = "上距"
        Me.L65.Visible = False
        '
        'T65
        '
        Me.T65.Location = New System.Drawing.Point(595, 25)
        Me.T65.Name = "T65"
        Me.T65.Size = New System.Drawing.Size(42, 21)
        Me.T65.TabIndex = 201
        Me.T65.Visible = False
        '
        'L66
        '
        Me.L66.AutoSize = True
        Me.L66.Location = New System.Drawing.Point(643, 28)
        Me.L66.Name = "L66"
        Me.L66.Size = New System.Drawing.Size(29, 12)
        Me.L66.TabIndex = 202
        Me.L66.Text = "左距"
        Me.L66.Visible = False
        '
        'T66
        '
        Me.T66.Location = New System.Drawing.Point(678, 26)
        Me.T66.Name = "T66"
        Me.T66.Size = New System.Drawing.Size(42, 21)
        Me.T66.TabIndex = 203
        Me.T66.Visible = False
        '
        'T64
        '
        Me.T64.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T64.Image = CType(resources.GetObject("T64.Image"), System.Drawing.Image)
        Me.T64.Location = New System.Drawing.Point(529, 24)
        Me.T64.Name = "T64"
        Me.T64.Size = New System.Drawing.Size(25, 25)
        Me.T64.TabIndex = 199
        Me.ToolTip1.SetToolTip(Me.T64, "设置用户剩余抽奖次数的字体")
        Me.T64.UseVisualStyleBackColor = True
        '
        'T63
        '
        Me.T63.AutoSize = True
        Me.T63.Location = New System.Drawing.Point(403, 28)
        Me.T63.Name = "T63"
        Me.T63.Size = New System.Drawing.Size(120, 16)
        Me.T63.TabIndex = 198
        Me.T63.Text = "显示剩余抽奖次数"
        Me.T63.UseVisualStyleBackColor = True
        '
        'L55
        '
        Me.L55.AutoSize = True
        Me.L55.Location = New System.Drawing.Point(153, 52)
        Me.L55.Name = "L55"
        Me.L55.Size = New System.Drawing.Size(29, 12)
        Me.L55.TabIndex = 194
        Me.L55.Text = "上距"
        Me.L55.Visible = False
        '
        'T55
        '
        Me.T55.Location = New System.Drawing.Point(188, 48)
        Me.T55.Name = "T55"
        Me.T55.Size = New System.Drawing.Size(42, 21)
        Me.T55.TabIndex = 195
        Me.T55.Visible = False
        '
        'L56
        '
        Me.L56.AutoSize = True
        Me.L56.Location = New System.Drawing.Point(153, 75)
        Me.L56.Name = "L56"
        Me.L56.Size = New System.Drawing.Size(29, 12)
        Me.L56.TabIndex = 196
        Me.L56.Text = "左距"
        Me.L56.Visible = False
        '
        'T56
        '
        Me.T56.Location = New System.Drawing.Point(188, 73)
        Me.T56.Name = "T56"
        Me.T56.Size = New System.Drawing.Size(42, 21)
        Me.T56.TabIndex = 197
        Me.T56.Visible = False
        '
        'T54
        '
        Me.T54.Location = New System.Drawing.Point(107, 73)
        Me.T54.Name = "T54"
        Me.T54.Size = New System.Drawing.Size(42, 21)
        Me.T54.TabIndex = 193
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(86, 77)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(17, 12)
        Me.Label55.TabIndex = 192
        Me.Label55.Text = "高"
        '
        'T53
        '
        Me.T53.Location = New System.Drawing.Point(107, 48)
        Me.T53.Name = "T53"
        Me.T53.Size = New System.Drawing.Size(42, 21)
        Me.T53.TabIndex = 191
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(87, 53)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(17, 12)
        Me.Label59.TabIndex = 190
        Me.Label59.Text = "宽"
        '
        'Button3
        '
        Me.Button3.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(10, 49)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(70, 35)
        Me.Button3.TabIndex = 189
        Me.Button3.Text = "确定按钮"
        Me.ToolTip1.SetToolTip(Me.Button3, "设置用户输入区确定按钮图片")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'L50
        '
        Me.L50.AutoSize = True
        Me.L50.Location = New System.Drawing.Point(427, 5)
        Me.L50.Name = "L50"
        Me.L50.Size = New System.Drawing.Size(29, 12)
        Me.L50.TabIndex = 183
        Me.L50.Text = "上距"
        Me.L50.Visible = False
        '
        'T50
        '
        Me.T50.Location = New System.Drawing.Point(462, 1)
        Me.T50.Name = "T50"
        Me.T50.Size = New System.Drawing.Size(42, 21)
        Me.T50.TabIndex = 184
        Me.T50.Visible = False
        '
        'L51
        '
        Me.L51.AutoSize = True
        Me.L51.Location = New System.Drawing.Point(510, 4)
        Me.L51.Name = "L51"
        Me.L51.Size = New System.Drawing.Size(29, 12)
        Me.L51.TabIndex = 185
        Me.L51.Text = "左距"
        Me.L51.Visible = False
        '
        'T51
        '
        Me.T51.Location = New System.Drawing.Point(545, 2)
        Me.T51.Name = "T51"
        Me.T51.Size = New System.Drawing.Size(42, 21)
        Me.T51.TabIndex = 186
        Me.T51.Visible = False
        '
        'Button2
        '
        Me.Button2.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(759, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(70, 45)
        Me.Button2.TabIndex = 182
        Me.Button2.Text = "背景图片"
        Me.ToolTip1.SetToolTip(Me.Button2, "设置用户输入区背景图片")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'T48
        '
        Me.T48.Location = New System.Drawing.Point(373, 2)
        Me.T48.Name = "T48"
        Me.T48.Size = New System.Drawing.Size(42, 21)
        Me.T48.TabIndex = 179
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(352, 6)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 12)
        Me.Label34.TabIndex = 178
        Me.Label34.Text = "高"
        '
        'T47
        '
        Me.T47.Location = New System.Drawing.Point(306, 2)
        Me.T47.Name = "T47"
        Me.T47.Size = New System.Drawing.Size(42, 21)
        Me.T47.TabIndex = 177
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(286, 7)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(17, 12)
        Me.Label35.TabIndex = 176
        Me.Label35.Text = "宽"
        '
        'T46
        '
        Me.T46.AutoSize = True
        Me.T46.Location = New System.Drawing.Point(208, 6)
        Me.T46.Name = "T46"
        Me.T46.Size = New System.Drawing.Size(72, 16)
        Me.T46.TabIndex = 175
        Me.T46.Text = "全屏运行"
        Me.T46.UseVisualStyleBackColor = True
        '
        'T45
        '
        Me.T45.AutoSize = True
        Me.T45.Location = New System.Drawing.Point(10, 25)
        Me.T45.Name = "T45"
        Me.T45.Size = New System.Drawing.Size(72, 16)
        Me.T45.TabIndex = 174
        Me.T45.Text = "显示标题"
        Me.T45.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(503, 99)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 12)
        Me.Label33.TabIndex = 173
        Me.Label33.Text = "类型"
        '
        'SR5j
        '
        Me.SR5j.Location = New System.Drawing.Point(288, 212)
        Me.SR5j.Name = "SR5j"
        Me.SR5j.Size = New System.Drawing.Size(42, 21)
        Me.SR5j.TabIndex = 172
        '
        'SR4j
        '
        Me.SR4j.Location = New System.Drawing.Point(288, 189)
        Me.SR4j.Name = "SR4j"
        Me.SR4j.Size = New System.Drawing.Size(42, 21)
        Me.SR4j.TabIndex = 171
        '
        'SR3j
        '
        Me.SR3j.Location = New System.Drawing.Point(288, 165)
        Me.SR3j.Name = "SR3j"
        Me.SR3j.Size = New System.Drawing.Size(42, 21)
        Me.SR3j.TabIndex = 170
        '
        'SR2j
        '
        Me.SR2j.Location = New System.Drawing.Point(288, 141)
        Me.SR2j.Name = "SR2j"
        Me.SR2j.Size = New System.Drawing.Size(42, 21)
        Me.SR2j.TabIndex = 169
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(286, 100)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(29, 12)
        Me.Label50.TabIndex = 167
        Me.Label50.Text = "间距"
        '
        'SR1j
        '
        Me.SR1j.Location = New System.Drawing.Point(288, 115)
        Me.SR1j.Name = "SR1j"
        Me.SR1j.Size = New System.Drawing.Size(42, 21)
        Me.SR1j.TabIndex = 168
        '
        'SR5i
        '
        Me.SR5i.Location = New System.Drawing.Point(237, 212)
        Me.SR5i.Name = "SR5i"
        Me.SR5i.Size = New System.Drawing.Size(42, 21)
        Me.SR5i.TabIndex = 166
        '
        'SR4i
        '
        Me.SR4i.Location = New System.Drawing.Point(237, 189)
        Me.SR4i.Name = "SR4i"
        Me.SR4i.Size = New System.Drawing.Size(42, 21)
        Me.SR4i.TabIndex = 165
        '
        'SR3i
        '
        Me.SR3i.Location = New System.Drawing.Point(237, 165)
        Me.SR3i.Name = "SR3i"
        Me.SR3i.Size = New System.Drawing.Size(42, 21)
        Me.SR3i.TabIndex = 164
        '
        'SR2i
        '
        Me.SR2i.Location = New System.Drawing.Point(237, 141)
        Me.SR2i.Name = "SR2i"
        Me.SR2i.Size = New System.Drawing.Size(42, 21)
        Me.SR2i.TabIndex = 163
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(235, 100)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(29, 12)
        Me.Label49.TabIndex = 161
        Me.Label49.Text = "高度"
        '
        'SR1i
        '
        Me.SR1i.Location = New System.Drawing.Point(237, 115)
        Me.SR1i.Name = "SR1i"
        Me.SR1i.Size = New System.Drawing.Size(42, 21)
        Me.SR1i.TabIndex = 162
        '
        'SR5h
        '
        Me.SR5h.Location = New System.Drawing.Point(187, 212)
        Me.SR5h.Name = "SR5h"
        Me.SR5h.Size = New System.Drawing.Size(42, 21)
        Me.SR5h.TabIndex = 160
        '
        'SR4h
        '
        Me.SR4h.Location = New System.Drawing.Point(187, 189)
        Me.SR4h.Name = "SR4h"
        Me.SR4h.Size = New System.Drawing.Size(42, 21)
        Me.SR4h.TabIndex = 159
        '
        'SR3h
        '
        Me.SR3h.Location = New System.Drawing.Point(187, 165)
        Me.SR3h.Name = "SR3h"
        Me.SR3h.Size = New System.Drawing.Size(42, 21)
        Me.SR3h.TabIndex = 158
        '
        'SR2h
        '
        Me.SR2h.Location = New System.Drawing.Point(187, 141)
        Me.SR2h.Name = "SR2h"
        Me.SR2h.Size = New System.Drawing.Size(42, 21)
        Me.SR2h.TabIndex = 157
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(185, 100)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(29, 12)
        Me.Label48.TabIndex = 155
        Me.Label48.Text = "宽度"
        '
        'SR1h
        '
        Me.SR1h.Location = New System.Drawing.Point(187, 115)
        Me.SR1h.Name = "SR1h"
        Me.SR1h.Size = New System.Drawing.Size(42, 21)
        Me.SR1h.TabIndex = 156
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(132, 100)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(53, 12)
        Me.Label58.TabIndex = 154
        Me.Label58.Text = "内容字体"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(35, 101)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(83, 12)
        Me.Label57.TabIndex = 153
        Me.Label57.Text = "标签字体/内容"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(6, 101)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(29, 12)
        Me.Label56.TabIndex = 152
        Me.Label56.Text = "显示"
        '
        'SR5f
        '
        Me.SR5f.Location = New System.Drawing.Point(338, 212)
        Me.SR5f.Name = "SR5f"
        Me.SR5f.Size = New System.Drawing.Size(42, 21)
        Me.SR5f.TabIndex = 149
        '
        'SR5g
        '
        Me.SR5g.Location = New System.Drawing.Point(388, 212)
        Me.SR5g.Name = "SR5g"
        Me.SR5g.Size = New System.Drawing.Size(42, 21)
        Me.SR5g.TabIndex = 151
        '
        'SR4f
        '
        Me.SR4f.Location = New System.Drawing.Point(338, 189)
        Me.SR4f.Name = "SR4f"
        Me.SR4f.Size = New System.Drawing.Size(42, 21)
        Me.SR4f.TabIndex = 145
        '
        'SR4g
        '
        Me.SR4g.Location = New System.Drawing.Point(388, 189)
        Me.SR4g.Name = "SR4g"
        Me.SR4g.Size = New System.Drawing.Size(42, 21)
        Me.SR4g.TabIndex = 147
        '
        'SR3f
        '
        Me.SR3f.Location = New System.Drawing.Point(338, 165)
        Me.SR3f.Name = "SR3f"
        Me.SR3f.Size = New System.Drawing.Size(42, 21)
        Me.SR3f.TabIndex = 141
        '
        'SR3g
        '
        Me.SR3g.Location = New System.Drawing.Point(388, 165)
        Me.SR3g.Name = "SR3g"
        Me.SR3g.Size = New System.Drawing.Size(42, 21)
        Me.SR3g.TabIndex = 143
        '
        'SR2f
        '
        Me.SR2f.Location = New System.Drawing.Point(338, 141)
        Me.SR2f.Name = "SR2f"
        Me.SR2f.Size = New System.Drawing.Size(42, 21)
        Me.SR2f.TabIndex = 137
        '
        'SR2g
        '
        Me.SR2g.Location = New System.Drawing.Point(388, 141)
        Me.SR2g.Name = "SR2g"
        Me.SR2g.Size = New System.Drawing.Size(42, 21)
        Me.SR2g.TabIndex = 139
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(336, 100)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(29, 12)
        Me.Label46.TabIndex = 132
        Me.Label46.Text = "上距"
        '
        'SR1f
        '
        Me.SR1f.Location = New System.Drawing.Point(338, 115)
        Me.SR1f.Name = "SR1f"
        Me.SR1f.Size = New System.Drawing.Size(42, 21)
        Me.SR1f.TabIndex = 133
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(386, 101)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(29, 12)
        Me.Label47.TabIndex = 134
        Me.Label47.Text = "左距"
        '
        'SR1g
        '
        Me.SR1g.Location = New System.Drawing.Point(388, 115)
        Me.SR1g.Name = "SR1g"
        Me.SR1g.Size = New System.Drawing.Size(42, 21)
        Me.SR1g.TabIndex = 135
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.T138)
        Me.TabPage3.Controls.Add(Me.Label110)
        Me.TabPage3.Controls.Add(Me.Button21)
        Me.TabPage3.Controls.Add(Me.T103)
        Me.TabPage3.Controls.Add(Me.L101)
        Me.TabPage3.Controls.Add(Me.T101)
        Me.TabPage3.Controls.Add(Me.L102)
        Me.TabPage3.Controls.Add(Me.T102)
        Me.TabPage3.Controls.Add(Me.T100)
        Me.TabPage3.Controls.Add(Me.L100)
        Me.TabPage3.Controls.Add(Me.T99)
        Me.TabPage3.Controls.Add(Me.L99)
        Me.TabPage3.Controls.Add(Me.T97)
        Me.TabPage3.Controls.Add(Me.L95)
        Me.TabPage3.Controls.Add(Me.T95)
        Me.TabPage3.Controls.Add(Me.L96)
        Me.TabPage3.Controls.Add(Me.T96)
        Me.TabPage3.Controls.Add(Me.T94)
        Me.TabPage3.Controls.Add(Me.T93)
        Me.TabPage3.Controls.Add(Me.L91)
        Me.TabPage3.Controls.Add(Me.T91)
        Me.TabPage3.Controls.Add(Me.L92)
        Me.TabPage3.Controls.Add(Me.T92)
        Me.TabPage3.Controls.Add(Me.T90)
        Me.TabPage3.Controls.Add(Me.T89)
        Me.TabPage3.Controls.Add(Me.T88)
        Me.TabPage3.Controls.Add(Me.Button8)
        Me.TabPage3.Controls.Add(Me.T74)
        Me.TabPage3.Controls.Add(Me.T76)
        Me.TabPage3.Controls.Add(Me.T82)
        Me.TabPage3.Controls.Add(Me.L86)
        Me.TabPage3.Controls.Add(Me.T86)
        Me.TabPage3.Controls.Add(Me.L87)
        Me.TabPage3.Controls.Add(Me.T87)
        Me.TabPage3.Controls.Add(Me.T85)
        Me.TabPage3.Controls.Add(Me.Label73)
        Me.TabPage3.Controls.Add(Me.T84)
        Me.TabPage3.Controls.Add(Me.Label74)
        Me.TabPage3.Controls.Add(Me.Button6)
        Me.TabPage3.Controls.Add(Me.L80)
        Me.TabPage3.Controls.Add(Me.T80)
        Me.TabPage3.Controls.Add(Me.L81)
        Me.TabPage3.Controls.Add(Me.T81)
        Me.TabPage3.Controls.Add(Me.T79)
        Me.TabPage3.Controls.Add(Me.Label78)
        Me.TabPage3.Controls.Add(Me.T78)
        Me.TabPage3.Controls.Add(Me.Label79)
        Me.TabPage3.Controls.Add(Me.Button7)
        Me.TabPage3.Controls.Add(Me.T73)
        Me.TabPage3.Controls.Add(Me.T34)
        Me.TabPage3.Controls.Add(Me.T41)
        Me.TabPage3.Controls.Add(Me.T35)
        Me.TabPage3.Controls.Add(Me.L41)
        Me.TabPage3.Controls.Add(Me.T40)
        Me.TabPage3.Controls.Add(Me.T36)
        Me.TabPage3.Controls.Add(Me.L40)
        Me.TabPage3.Controls.Add(Me.T37)
        Me.TabPage3.Controls.Add(Me.T39)
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.T38)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(909, 241)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "提示设置"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'T138
        '
        Me.T138.BackColor = System.Drawing.Color.PaleTurquoise
        Me.T138.Location = New System.Drawing.Point(852, 5)
        Me.T138.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T138.Name = "T138"
        Me.T138.Size = New System.Drawing.Size(45, 21)
        Me.T138.TabIndex = 329
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(759, 11)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(89, 12)
        Me.Label110.TabIndex = 328
        Me.Label110.Text = "背景切换速度："
        '
        'Button21
        '
        Me.Button21.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button21.Image = CType(resources.GetObject("Button21.Image"), System.Drawing.Image)
        Me.Button21.Location = New System.Drawing.Point(607, 7)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(70, 45)
        Me.Button21.TabIndex = 269
        Me.Button21.Text = "背景图片1"
        Me.ToolTip1.SetToolTip(Me.Button21, "设置中奖提示区背景图片")
        Me.Button21.UseVisualStyleBackColor = True
        '
        'T103
        '
        Me.T103.FormattingEnabled = True
        Me.T103.Items.AddRange(New Object() {"自适应", "正常", "平铺", "居中", "拉伸"})
        Me.T103.Location = New System.Drawing.Point(826, 32)
        Me.T103.Name = "T103"
        Me.T103.Size = New System.Drawing.Size(68, 20)
        Me.T103.TabIndex = 266
        '
        'L101
        '
        Me.L101.AutoSize = True
        Me.L101.Location = New System.Drawing.Point(280, 183)
        Me.L101.Name = "L101"
        Me.L101.Size = New System.Drawing.Size(29, 12)
        Me.L101.TabIndex = 262
        Me.L101.Text = "上距"
        Me.L101.Visible = False
        '
        'T101
        '
        Me.T101.Location = New System.Drawing.Point(315, 179)
        Me.T101.Name = "T101"
        Me.T101.Size = New System.Drawing.Size(42, 21)
        Me.T101.TabIndex = 263
        Me.T101.Visible = False
        '
        'L102
        '
        Me.L102.AutoSize = True
        Me.L102.Location = New System.Drawing.Point(363, 182)
        Me.L102.Name = "L102"
        Me.L102.Size = New System.Drawing.Size(29, 12)
        Me.L102.TabIndex = 264
        Me.L102.Text = "左距"
        Me.L102.Visible = False
        '
        'T102
        '
        Me.T102.Location = New System.Drawing.Point(398, 180)
        Me.T102.Name = "T102"
        Me.T102.Size = New System.Drawing.Size(42, 21)
        Me.T102.TabIndex = 265
        Me.T102.Visible = False
        '
        'T100
        '
        Me.T100.Location = New System.Drawing.Point(226, 180)
        Me.T100.Name = "T100"
        Me.T100.Size = New System.Drawing.Size(42, 21)
        Me.T100.TabIndex = 261
        '
        'L100
        '
        Me.L100.AutoSize = True
        Me.L100.Location = New System.Drawing.Point(205, 184)
        Me.L100.Name = "L100"
        Me.L100.Size = New System.Drawing.Size(17, 12)
        Me.L100.TabIndex = 260
        Me.L100.Text = "高"
        '
        'T99
        '
        Me.T99.Location = New System.Drawing.Point(159, 180)
        Me.T99.Name = "T99"
        Me.T99.Size = New System.Drawing.Size(42, 21)
        Me.T99.TabIndex = 259
        '
        'L99
        '
        Me.L99.AutoSize = True
        Me.L99.Location = New System.Drawing.Point(139, 185)
        Me.L99.Name = "L99"
        Me.L99.Size = New System.Drawing.Size(17, 12)
        Me.L99.TabIndex = 258
        Me.L99.Text = "宽"
        '
        'T97
        '
        Me.T97.AutoSize = True
        Me.T97.Location = New System.Drawing.Point(13, 185)
        Me.T97.Name = "T97"
        Me.T97.Size = New System.Drawing.Size(120, 16)
        Me.T97.TabIndex = 257
        Me.T97.Text = "是否显示奖项图片"
        Me.T97.UseVisualStyleBackColor = True
        '
        'L95
        '
        Me.L95.AutoSize = True
        Me.L95.Location = New System.Drawing.Point(169, 159)
        Me.L95.Name = "L95"
        Me.L95.Size = New System.Drawing.Size(29, 12)
        Me.L95.TabIndex = 253
        Me.L95.Text = "上距"
        Me.L95.Visible = False
        '
        'T95
        '
        Me.T95.Location = New System.Drawing.Point(204, 155)
        Me.T95.Name = "T95"
        Me.T95.Size = New System.Drawing.Size(42, 21)
        Me.T95.TabIndex = 254
        Me.T95.Visible = False
        '
        'L96
        '
        Me.L96.AutoSize = True
        Me.L96.Location = New System.Drawing.Point(252, 158)
        Me.L96.Name = "L96"
        Me.L96.Size = New System.Drawing.Size(29, 12)
        Me.L96.TabIndex = 255
        Me.L96.Text = "左距"
        Me.L96.Visible = False
        '
        'T96
        '
        Me.T96.Location = New System.Drawing.Point(287, 156)
        Me.T96.Name = "T96"
        Me.T96.Size = New System.Drawing.Size(42, 21)
        Me.T96.TabIndex = 256
        Me.T96.Visible = False
        '
        'T94
        '
        Me.T94.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T94.Image = CType(resources.GetObject("T94.Image"), System.Drawing.Image)
        Me.T94.Location = New System.Drawing.Point(138, 154)
        Me.T94.Name = "T94"
        Me.T94.Size = New System.Drawing.Size(25, 25)
        Me.T94.TabIndex = 252
        Me.ToolTip1.SetToolTip(Me.T94, "设置中奖提示区奖项名称的字体")
        Me.T94.UseVisualStyleBackColor = True
        '
        'T93
        '
        Me.T93.AutoSize = True
        Me.T93.Location = New System.Drawing.Point(13, 158)
        Me.T93.Name = "T93"
        Me.T93.Size = New System.Drawing.Size(120, 16)
        Me.T93.TabIndex = 251
        Me.T93.Text = "是否显示奖项名称"
        Me.T93.UseVisualStyleBackColor = True
        '
        'L91
        '
        Me.L91.AutoSize = True
        Me.L91.Location = New System.Drawing.Point(346, 134)
        Me.L91.Name = "L91"
        Me.L91.Size = New System.Drawing.Size(29, 12)
        Me.L91.TabIndex = 247
        Me.L91.Text = "上距"
        Me.L91.Visible = False
        '
        'T91
        '
        Me.T91.Location = New System.Drawing.Point(381, 130)
        Me.T91.Name = "T91"
        Me.T91.Size = New System.Drawing.Size(42, 21)
        Me.T91.TabIndex = 248
        Me.T91.Visible = False
        '
        'L92
        '
        Me.L92.AutoSize = True
        Me.L92.Location = New System.Drawing.Point(429, 133)
        Me.L92.Name = "L92"
        Me.L92.Size = New System.Drawing.Size(29, 12)
        Me.L92.TabIndex = 249
        Me.L92.Text = "左距"
        Me.L92.Visible = False
        '
        'T92
        '
        Me.T92.Location = New System.Drawing.Point(464, 131)
        Me.T92.Name = "T92"
        Me.T92.Size = New System.Drawing.Size(42, 21)
        Me.T92.TabIndex = 250
        Me.T92.Visible = False
        '
        'T90
        '
        Me.T90.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T90.Image = CType(resources.GetObject("T90.Image"), System.Drawing.Image)
        Me.T90.Location = New System.Drawing.Point(304, 128)
        Me.T90.Name = "T90"
        Me.T90.Size = New System.Drawing.Size(25, 25)
        Me.T90.TabIndex = 246
        Me.ToolTip1.SetToolTip(Me.T90, "设置中奖提示区提示文字的字体")
        Me.T90.UseVisualStyleBackColor = True
        '
        'T89
        '
        Me.T89.Location = New System.Drawing.Point(138, 130)
        Me.T89.Name = "T89"
        Me.T89.Size = New System.Drawing.Size(157, 21)
        Me.T89.TabIndex = 245
        '
        'T88
        '
        Me.T88.AutoSize = True
        Me.T88.Location = New System.Drawing.Point(13, 132)
        Me.T88.Name = "T88"
        Me.T88.Size = New System.Drawing.Size(120, 16)
        Me.T88.TabIndex = 244
        Me.T88.Text = "是否显示提示信息"
        Me.T88.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.Location = New System.Drawing.Point(683, 7)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(70, 45)
        Me.Button8.TabIndex = 243
        Me.Button8.Text = "背景图片2"
        Me.ToolTip1.SetToolTip(Me.Button8, "设置中奖提示区背景图片")
        Me.Button8.UseVisualStyleBackColor = True
        '
        'T74
        '
        Me.T74.AutoSize = True
        Me.T74.Location = New System.Drawing.Point(13, 50)
        Me.T74.Name = "T74"
        Me.T74.Size = New System.Drawing.Size(72, 16)
        Me.T74.TabIndex = 240
        Me.T74.Text = "全屏运行"
        Me.T74.UseVisualStyleBackColor = True
        '
        'T76
        '
        Me.T76.AutoSize = True
        Me.T76.Location = New System.Drawing.Point(13, 80)
        Me.T76.Name = "T76"
        Me.T76.Size = New System.Drawing.Size(48, 16)
        Me.T76.TabIndex = 239
        Me.T76.Text = "显示"
        Me.T76.UseVisualStyleBackColor = True
        '
        'T82
        '
        Me.T82.AutoSize = True
        Me.T82.Location = New System.Drawing.Point(316, 83)
        Me.T82.Name = "T82"
        Me.T82.Size = New System.Drawing.Size(48, 16)
        Me.T82.TabIndex = 238
        Me.T82.Text = "显示"
        Me.T82.UseVisualStyleBackColor = True
        '
        'L86
        '
        Me.L86.AutoSize = True
        Me.L86.Location = New System.Drawing.Point(525, 82)
        Me.L86.Name = "L86"
        Me.L86.Size = New System.Drawing.Size(29, 12)
        Me.L86.TabIndex = 234
        Me.L86.Text = "上距"
        Me.L86.Visible = False
        '
        'T86
        '
        Me.T86.Location = New System.Drawing.Point(560, 78)
        Me.T86.Name = "T86"
        Me.T86.Size = New System.Drawing.Size(42, 21)
        Me.T86.TabIndex = 235
        Me.T86.Visible = False
        '
        'L87
        '
        Me.L87.AutoSize = True
        Me.L87.Location = New System.Drawing.Point(525, 106)
        Me.L87.Name = "L87"
        Me.L87.Size = New System.Drawing.Size(29, 12)
        Me.L87.TabIndex = 236
        Me.L87.Text = "左距"
        Me.L87.Visible = False
        '
        'T87
        '
        Me.T87.Location = New System.Drawing.Point(560, 102)
        Me.T87.Name = "T87"
        Me.T87.Size = New System.Drawing.Size(42, 21)
        Me.T87.TabIndex = 237
        Me.T87.Visible = False
        '
        'T85
        '
        Me.T85.Location = New System.Drawing.Point(472, 102)
        Me.T85.Name = "T85"
        Me.T85.Size = New System.Drawing.Size(42, 21)
        Me.T85.TabIndex = 233
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(451, 106)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(17, 12)
        Me.Label73.TabIndex = 232
        Me.Label73.Text = "高"
        '
        'T84
        '
        Me.T84.Location = New System.Drawing.Point(472, 78)
        Me.T84.Name = "T84"
        Me.T84.Size = New System.Drawing.Size(42, 21)
        Me.T84.TabIndex = 231
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(452, 83)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(17, 12)
        Me.Label74.TabIndex = 230
        Me.Label74.Text = "宽"
        '
        'Button6
        '
        Me.Button6.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(370, 80)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(70, 35)
        Me.Button6.TabIndex = 229
        Me.Button6.Text = "关闭按钮"
        Me.ToolTip1.SetToolTip(Me.Button6, "设置中奖提示区关闭按钮图片")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'L80
        '
        Me.L80.AutoSize = True
        Me.L80.Location = New System.Drawing.Point(213, 85)
        Me.L80.Name = "L80"
        Me.L80.Size = New System.Drawing.Size(29, 12)
        Me.L80.TabIndex = 223
        Me.L80.Text = "上距"
        Me.L80.Visible = False
        '
        'T80
        '
        Me.T80.Location = New System.Drawing.Point(248, 81)
        Me.T80.Name = "T80"
        Me.T80.Size = New System.Drawing.Size(42, 21)
        Me.T80.TabIndex = 224
        Me.T80.Visible = False
        '
        'L81
        '
        Me.L81.AutoSize = True
        Me.L81.Location = New System.Drawing.Point(213, 107)
        Me.L81.Name = "L81"
        Me.L81.Size = New System.Drawing.Size(29, 12)
        Me.L81.TabIndex = 225
        Me.L81.Text = "左距"
        Me.L81.Visible = False
        '
        'T81
        '
        Me.T81.Location = New System.Drawing.Point(248, 105)
        Me.T81.Name = "T81"
        Me.T81.Size = New System.Drawing.Size(42, 21)
        Me.T81.TabIndex = 226
        Me.T81.Visible = False
        '
        'T79
        '
        Me.T79.Location = New System.Drawing.Point(166, 103)
        Me.T79.Name = "T79"
        Me.T79.Size = New System.Drawing.Size(42, 21)
        Me.T79.TabIndex = 222
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(145, 107)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(17, 12)
        Me.Label78.TabIndex = 221
        Me.Label78.Text = "高"
        '
        'T78
        '
        Me.T78.Location = New System.Drawing.Point(166, 79)
        Me.T78.Name = "T78"
        Me.T78.Size = New System.Drawing.Size(42, 21)
        Me.T78.TabIndex = 220
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(146, 84)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(17, 12)
        Me.Label79.TabIndex = 219
        Me.Label79.Text = "宽"
        '
        'Button7
        '
        Me.Button7.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(62, 79)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(70, 35)
        Me.Button7.TabIndex = 218
        Me.Button7.Text = "确定按钮"
        Me.ToolTip1.SetToolTip(Me.Button7, "设置中奖提示区确定按钮图片")
        Me.Button7.UseVisualStyleBackColor = True
        '
        'T73
        '
        Me.T73.AutoSize = True
        Me.T73.Location = New System.Drawing.Point(13, 26)
        Me.T73.Name = "T73"
        Me.T73.Size = New System.Drawing.Size(72, 16)
        Me.T73.TabIndex = 175
        Me.T73.Text = "显示标题"
        Me.T73.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Button19)
        Me.TabPage4.Controls.Add(Me.T133)
        Me.TabPage4.Controls.Add(Me.Label107)
        Me.TabPage4.Controls.Add(Me.Button18)
        Me.TabPage4.Controls.Add(Me.Button17)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(909, 241)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "送奖设置"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Image = CType(resources.GetObject("Button19.Image"), System.Drawing.Image)
        Me.Button19.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button19.Location = New System.Drawing.Point(18, 134)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(115, 33)
        Me.Button19.TabIndex = 329
        Me.Button19.Text = "送奖滚动音乐"
        Me.Button19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Button19, "设置滚动声音")
        Me.Button19.UseVisualStyleBackColor = True
        '
        'T133
        '
        Me.T133.BackColor = System.Drawing.Color.PaleTurquoise
        Me.T133.Location = New System.Drawing.Point(112, 13)
        Me.T133.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T133.Name = "T133"
        Me.T133.Size = New System.Drawing.Size(45, 21)
        Me.T133.TabIndex = 327
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(17, 15)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(89, 12)
        Me.Label107.TabIndex = 326
        Me.Label107.Text = "送奖滚动速度："
        '
        'Button18
        '
        Me.Button18.Image = CType(resources.GetObject("Button18.Image"), System.Drawing.Image)
        Me.Button18.Location = New System.Drawing.Point(112, 47)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(70, 45)
        Me.Button18.TabIndex = 23
        Me.Button18.Text = "送奖中奖光标"
        Me.ToolTip1.SetToolTip(Me.Button18, "设置送奖中奖光标图片")
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Image = CType(resources.GetObject("Button17.Image"), System.Drawing.Image)
        Me.Button17.Location = New System.Drawing.Point(23, 47)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(70, 45)
        Me.Button17.TabIndex = 20
        Me.Button17.Text = "送奖滚动光标"
        Me.ToolTip1.SetToolTip(Me.Button17, "设置送奖滚动光标图片")
        Me.Button17.UseVisualStyleBackColor = True
        '
        'T131
        '
        Me.T131.Location = New System.Drawing.Point(767, 396)
        Me.T131.Name = "T131"
        Me.T131.Size = New System.Drawing.Size(42, 21)
        Me.T131.TabIndex = 319
        '
        'L132
        '
        Me.L132.AutoSize = True
        Me.L132.Location = New System.Drawing.Point(820, 402)
        Me.L132.Name = "L132"
        Me.L132.Size = New System.Drawing.Size(41, 12)
        Me.L132.TabIndex = 320
        Me.L132.Text = "左间距"
        '
        'T132
        '
        Me.T132.Location = New System.Drawing.Point(867, 396)
        Me.T132.Name = "T132"
        Me.T132.Size = New System.Drawing.Size(42, 21)
        Me.T132.TabIndex = 321
        '
        'L131
        '
        Me.L131.AutoSize = True
        Me.L131.Location = New System.Drawing.Point(719, 402)
        Me.L131.Name = "L131"
        Me.L131.Size = New System.Drawing.Size(41, 12)
        Me.L131.TabIndex = 318
        Me.L131.Text = "上间距"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.ComboBox2)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.Button9)
        Me.Panel3.Controls.Add(Me.ComboBox1)
        Me.Panel3.Controls.Add(Me.Label93)
        Me.Panel3.Controls.Add(Me.Label94)
        Me.Panel3.Controls.Add(Me.Button10)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Location = New System.Drawing.Point(9, 318)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(400, 300)
        Me.Panel3.TabIndex = 135
        Me.Panel3.Visible = False
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "a", "b", "c", "d", "e", "f", "g", "h", "i", "j", "k", "l", "m", "n", "o", "p", "q", "r", "s", "t", "u", "v", "w", "x", "y", "z"})
        Me.ComboBox2.Location = New System.Drawing.Point(154, 133)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(172, 28)
        Me.ComboBox2.TabIndex = 187
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.Location = New System.Drawing.Point(59, 136)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(89, 20)
        Me.Label18.TabIndex = 186
        Me.Label18.Text = "快捷键："
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button9.Location = New System.Drawing.Point(230, 198)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(96, 28)
        Me.Button9.TabIndex = 185
        Me.Button9.Text = "取 消"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(154, 93)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(172, 28)
        Me.ComboBox1.TabIndex = 4
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label93.Location = New System.Drawing.Point(78, 98)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(69, 20)
        Me.Label93.TabIndex = 3
        Me.Label93.Text = "奖项："
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.Black
        Me.Label94.Location = New System.Drawing.Point(28, 269)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(215, 12)
        Me.Label94.TabIndex = 2
        Me.Label94.Text = "注：快捷键支持0~9,a~z（小写字母）。"
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button10.Location = New System.Drawing.Point(88, 198)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(96, 28)
        Me.Button10.TabIndex = 1
        Me.Button10.Text = "确 定"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Label95)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(400, 40)
        Me.Panel4.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.Location = New System.Drawing.Point(363, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(30, 30)
        Me.Panel5.TabIndex = 1
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.LightGray
        Me.Label95.Location = New System.Drawing.Point(6, 9)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(109, 19)
        Me.Label95.TabIndex = 0
        Me.Label95.Text = "快捷键设置"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(412, 12)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(53, 12)
        Me.Label90.TabIndex = 133
        Me.Label90.Text = "奖品图片"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(144, 320)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(155, 30)
        Me.Button14.TabIndex = 139
        Me.Button14.Text = "同步奖品数量=》实际数量"
        Me.ToolTip1.SetToolTip(Me.Button14, "点击增加新的奖项")
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(313, 320)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(100, 30)
        Me.Button15.TabIndex = 140
        Me.Button15.Text = "批量导入"
        Me.ToolTip1.SetToolTip(Me.Button15, "批量导入")
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(71, 90)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(65, 12)
        Me.Label109.TabIndex = 3
        Me.Label109.Text = "导入模板："
        Me.ToolTip1.SetToolTip(Me.Label109, "请选择一个分类作为导入模板")
        '
        'GJSetBox1
        '
        Me.GJSetBox1.AutoSize = True
        Me.GJSetBox1.BackColor = System.Drawing.Color.Transparent
        Me.GJSetBox1.Location = New System.Drawing.Point(850, 48)
        Me.GJSetBox1.Name = "GJSetBox1"
        Me.GJSetBox1.Size = New System.Drawing.Size(96, 16)
        Me.GJSetBox1.TabIndex = 316
        Me.GJSetBox1.Text = "显示高级设置"
        Me.ToolTip1.SetToolTip(Me.GJSetBox1, "勾选后可以显示更多参数设置")
        Me.GJSetBox1.UseVisualStyleBackColor = False
        '
        'B3
        '
        Me.B3.Image = CType(resources.GetObject("B3.Image"), System.Drawing.Image)
        Me.B3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.B3.Location = New System.Drawing.Point(262, 29)
        Me.B3.Name = "B3"
        Me.B3.Size = New System.Drawing.Size(80, 25)
        Me.B3.TabIndex = 17
        Me.B3.Text = "导入图片"
        Me.B3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.B3, "删除原有数据，并导入新数据")
        Me.B3.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.Location = New System.Drawing.Point(628, 481)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(70, 45)
        Me.Button11.TabIndex = 339
        Me.Button11.Text = "滚动光标"
        Me.ToolTip1.SetToolTip(Me.Button11, "设置滚动光标图片")
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button16.Image = CType(resources.GetObject("Button16.Image"), System.Drawing.Image)
        Me.Button16.Location = New System.Drawing.Point(721, 481)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(70, 45)
        Me.Button16.TabIndex = 340
        Me.Button16.Text = "光标影1"
        Me.ToolTip1.SetToolTip(Me.Button16, "设置光标影1图片")
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button20.Image = CType(resources.GetObject("Button20.Image"), System.Drawing.Image)
        Me.Button20.Location = New System.Drawing.Point(816, 481)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(70, 45)
        Me.Button20.TabIndex = 341
        Me.Button20.Text = "光标影2"
        Me.ToolTip1.SetToolTip(Me.Button20, "设置光标影2图片")
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Button22.Image = CType(resources.GetObject("Button22.Image"), System.Drawing.Image)
        Me.Button22.Location = New System.Drawing.Point(628, 547)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(70, 45)
        Me.Button22.TabIndex = 342
        Me.Button22.Text = "中奖光标"
        Me.ToolTip1.SetToolTip(Me.Button22, "设置中奖光标图片")
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label90)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Location = New System.Drawing.Point(22, 344)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(578, 28)
        Me.Panel2.TabIndex = 134
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(512, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 12)
        Me.Label24.TabIndex = 134
        Me.Label24.Text = "送奖数"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.TabControl2)
        Me.Panel6.Controls.Add(Me.ComboBox3)
        Me.Panel6.Controls.Add(Me.Label109)
        Me.Panel6.Controls.Add(Me.Label111)
        Me.Panel6.Controls.Add(Me.Panel8)
        Me.Panel6.Location = New System.Drawing.Point(12, 326)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(400, 300)
        Me.Panel6.TabIndex = 309
        Me.Panel6.Visible = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Label10)
        Me.Panel7.Controls.Add(Me.ProgressBar1)
        Me.Panel7.Controls.Add(Me.Label102)
        Me.Panel7.Location = New System.Drawing.Point(31, 115)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(320, 51)
        Me.Panel7.TabIndex = 11
        Me.Panel7.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Location = New System.Drawing.Point(206, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "正在导入"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(74, 13)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(126, 23)
        Me.ProgressBar1.TabIndex = 16
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.SystemColors.Control
        Me.Label102.Location = New System.Drawing.Point(16, 19)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(53, 12)
        Me.Label102.TabIndex = 17
        Me.Label102.Text = "正在导入"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Location = New System.Drawing.Point(21, 124)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(356, 113)
        Me.TabControl2.TabIndex = 12
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.B3)
        Me.TabPage5.Controls.Add(Me.HM9)
        Me.TabPage5.Controls.Add(Me.Label6)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(348, 87)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "图片奖项导入"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'HM9
        '
        Me.HM9.Location = New System.Drawing.Point(95, 32)
        Me.HM9.Name = "HM9"
        Me.HM9.Size = New System.Drawing.Size(161, 21)
        Me.HM9.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "选择文件夹："
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.B2)
        Me.TabPage6.Controls.Add(Me.Label103)
        Me.TabPage6.Controls.Add(Me.HM7)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(348, 87)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "文字奖项导入"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'B2
        '
        Me.B2.Image = CType(resources.GetObject("B2.Image"), System.Drawing.Image)
        Me.B2.Location = New System.Drawing.Point(284, 28)
        Me.B2.Name = "B2"
        Me.B2.Size = New System.Drawing.Size(25, 25)
        Me.B2.TabIndex = 10
        Me.B2.UseVisualStyleBackColor = True
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(36, 37)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(83, 12)
        Me.Label103.TabIndex = 8
        Me.Label103.Text = "选择txt文件："
        '
        'HM7
        '
        Me.HM7.Location = New System.Drawing.Point(123, 30)
        Me.HM7.Name = "HM7"
        Me.HM7.Size = New System.Drawing.Size(155, 21)
        Me.HM7.TabIndex = 9
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(154, 82)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(172, 20)
        Me.ComboBox3.TabIndex = 4
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.Black
        Me.Label111.Location = New System.Drawing.Point(29, 260)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(335, 36)
        Me.Label111.TabIndex = 2
        Me.Label111.Text = "注：1、请选择一个分类作为导入模板。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    2、请把要导入的分类存到一个记事本里，一行一条数据。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    3、如果奖品是图片，请奖图片名字命名好然后导入。"
        '
        'Panel8
        '
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Controls.Add(Me.Label113)
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(400, 40)
        Me.Panel8.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.BackgroundImage = CType(resources.GetObject("Panel9.BackgroundImage"), System.Drawing.Image)
        Me.Panel9.Location = New System.Drawing.Point(363, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(30, 30)
        Me.Panel9.TabIndex = 1
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        Me.Label113.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.LightGray
        Me.Label113.Location = New System.Drawing.Point(6, 9)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(89, 19)
        Me.Label113.TabIndex = 0
        Me.Label113.Text = "导入分类"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.BackColor = System.Drawing.Color.Transparent
        Me.Label122.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label122.ForeColor = System.Drawing.Color.White
        Me.Label122.Location = New System.Drawing.Point(753, 8)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(53, 12)
        Me.Label122.TabIndex = 314
        Me.Label122.Text = "设置密码"
        Me.Label122.Visible = False
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label120.ForeColor = System.Drawing.Color.White
        Me.Label120.Location = New System.Drawing.Point(816, 8)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(53, 12)
        Me.Label120.TabIndex = 313
        Me.Label120.Text = "使用帮助"
        Me.Label120.Visible = False
        '
        'ZuiXiaoHua
        '
        Me.ZuiXiaoHua.BackColor = System.Drawing.Color.Transparent
        Me.ZuiXiaoHua.BackgroundImage = CType(resources.GetObject("ZuiXiaoHua.BackgroundImage"), System.Drawing.Image)
        Me.ZuiXiaoHua.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ZuiXiaoHua.Location = New System.Drawing.Point(885, 0)
        Me.ZuiXiaoHua.Name = "ZuiXiaoHua"
        Me.ZuiXiaoHua.Size = New System.Drawing.Size(30, 25)
        Me.ZuiXiaoHua.TabIndex = 312
        '
        'Pico
        '
        Me.Pico.BackColor = System.Drawing.Color.Transparent
        Me.Pico.BackgroundImage = CType(resources.GetObject("Pico.BackgroundImage"), System.Drawing.Image)
        Me.Pico.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Pico.Location = New System.Drawing.Point(12, 12)
        Me.Pico.Name = "Pico"
        Me.Pico.Size = New System.Drawing.Size(16, 16)
        Me.Pico.TabIndex = 311
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.ForeColor = System.Drawing.Color.White
        Me.Label121.Location = New System.Drawing.Point(29, 13)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(53, 12)
        Me.Label121.TabIndex = 310
        Me.Label121.Text = "抽奖设置"
        '
        'GuanBi
        '
        Me.GuanBi.BackColor = System.Drawing.Color.Transparent
        Me.GuanBi.BackgroundImage = CType(resources.GetObject("GuanBi.BackgroundImage"), System.Drawing.Image)
        Me.GuanBi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GuanBi.Location = New System.Drawing.Point(915, 0)
        Me.GuanBi.Name = "GuanBi"
        Me.GuanBi.Size = New System.Drawing.Size(30, 25)
        Me.GuanBi.TabIndex = 315
        '
        'T130
        '
        Me.T130.BackColor = System.Drawing.Color.PaleTurquoise
        Me.T130.Location = New System.Drawing.Point(897, 335)
        Me.T130.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T130.Name = "T130"
        Me.T130.Size = New System.Drawing.Size(45, 21)
        Me.T130.TabIndex = 338
        '
        'T129
        '
        Me.T129.BackColor = System.Drawing.Color.PaleTurquoise
        Me.T129.Location = New System.Drawing.Point(765, 335)
        Me.T129.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T129.Name = "T129"
        Me.T129.Size = New System.Drawing.Size(45, 21)
        Me.T129.TabIndex = 337
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(828, 341)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 336
        Me.Label1.Text = "显示列数："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(695, 341)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 335
        Me.Label5.Text = "显示行数："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(633, 343)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 334
        Me.Label8.Text = "奖盘设置"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(960, 700)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.T130)
        Me.Controls.Add(Me.T129)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GJSetBox1)
        Me.Controls.Add(Me.GuanBi)
        Me.Controls.Add(Me.Label122)
        Me.Controls.Add(Me.T131)
        Me.Controls.Add(Me.L132)
        Me.Controls.Add(Me.T132)
        Me.Controls.Add(Me.L131)
        Me.Controls.Add(Me.Label120)
        Me.Controls.Add(Me.ZuiXiaoHua)
        Me.Controls.Add(Me.Pico)
        Me.Controls.Add(Me.Label121)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.JXAdd)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.T5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.T4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.T6)
        Me.Controls.Add(Me.T7)
        Me.Controls.Add(Me.L7)
        Me.Controls.Add(Me.L6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "设置界面"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.T138, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.T133, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.T130, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T129, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
