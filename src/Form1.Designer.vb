<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TKey = New System.Windows.Forms.TextBox
        Me.LKey = New System.Windows.Forms.Label
        Me.LCDKey = New System.Windows.Forms.Label
        Me.TCDKey = New System.Windows.Forms.TextBox
        Me.BKey = New System.Windows.Forms.Button
        Me.P1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button3 = New System.Windows.Forms.Button
        Me.Pico = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ZuiXiaoHua = New System.Windows.Forms.Panel
        Me.GuanBi = New System.Windows.Forms.Panel
        Me.Ld = New System.Windows.Forms.Label
        Me.Lc = New System.Windows.Forms.Label
        Me.Lb = New System.Windows.Forms.Label
        Me.La = New System.Windows.Forms.Label
        Me.Pd = New System.Windows.Forms.Panel
        Me.Pc = New System.Windows.Forms.Panel
        Me.Pb = New System.Windows.Forms.Panel
        Me.Pa = New System.Windows.Forms.Panel
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.P1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TKey
        '
        Me.TKey.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TKey.Location = New System.Drawing.Point(152, 11)
        Me.TKey.Name = "TKey"
        Me.TKey.Size = New System.Drawing.Size(491, 41)
        Me.TKey.TabIndex = 9
        '
        'LKey
        '
        Me.LKey.AutoSize = True
        Me.LKey.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LKey.Location = New System.Drawing.Point(17, 23)
        Me.LKey.Name = "LKey"
        Me.LKey.Size = New System.Drawing.Size(129, 29)
        Me.LKey.TabIndex = 10
        Me.LKey.Text = "机器码："
        '
        'LCDKey
        '
        Me.LCDKey.AutoSize = True
        Me.LCDKey.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LCDKey.Location = New System.Drawing.Point(17, 71)
        Me.LCDKey.Name = "LCDKey"
        Me.LCDKey.Size = New System.Drawing.Size(129, 29)
        Me.LCDKey.TabIndex = 11
        Me.LCDKey.Text = "序列号："
        '
        'TCDKey
        '
        Me.TCDKey.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TCDKey.Location = New System.Drawing.Point(152, 59)
        Me.TCDKey.Name = "TCDKey"
        Me.TCDKey.Size = New System.Drawing.Size(491, 41)
        Me.TCDKey.TabIndex = 12
        '
        'BKey
        '
        Me.BKey.Location = New System.Drawing.Point(514, 118)
        Me.BKey.Name = "BKey"
        Me.BKey.Size = New System.Drawing.Size(129, 37)
        Me.BKey.TabIndex = 13
        Me.BKey.Text = "注册"
        Me.BKey.UseVisualStyleBackColor = True
        '
        'P1
        '
        Me.P1.Location = New System.Drawing.Point(649, 11)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(90, 90)
        Me.P1.TabIndex = 15
        Me.P1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(12, 579)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(425, 12)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "联系QQ：10000000  手机：13800000001、13800000002  固话：010-00000000"
        Me.ToolTip1.SetToolTip(Me.Label1, "联系QQ：10000000  手机：13800000001、13800000002  固话：010-00000000  手机号也是微信号")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label3.Location = New System.Drawing.Point(26, 494)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(257, 60)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "注：在抽奖界面可以通过" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "按键盘【回车】键或【空格】空格键开启抽奖。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "按【Esc】键退出抽奖界面  "
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(270, 33)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(89, 12)
        Me.LinkLabel2.TabIndex = 32
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "官网购买序列号"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(380, 33)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(89, 12)
        Me.LinkLabel1.TabIndex = 31
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "淘宝购买序列号"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(4, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(455, 12)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "【当前为水果机试用版，只能在前3个奖项中抽取，试用满意后请购买正版序列号。】"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.LinkLabel2)
        Me.Panel1.Location = New System.Drawing.Point(19, 107)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(473, 52)
        Me.Panel1.TabIndex = 34
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel3.Location = New System.Drawing.Point(539, 579)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(125, 12)
        Me.LinkLabel3.TabIndex = 35
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "lottery-shop.example"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel4.Location = New System.Drawing.Point(722, 579)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(119, 12)
        Me.LinkLabel4.TabIndex = 36
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "www.lottery-soft.example"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label5.Location = New System.Drawing.Point(500, 579)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "网店："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label6.Location = New System.Drawing.Point(677, 579)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "网站："
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.TCDKey)
        Me.Panel2.Controls.Add(Me.TKey)
        Me.Panel2.Controls.Add(Me.LKey)
        Me.Panel2.Controls.Add(Me.LCDKey)
        Me.Panel2.Controls.Add(Me.BKey)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.P1)
        Me.Panel2.Location = New System.Drawing.Point(28, 273)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(847, 179)
        Me.Panel2.TabIndex = 39
        Me.Panel2.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Location = New System.Drawing.Point(811, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(30, 32)
        Me.Panel3.TabIndex = 57
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(850, 574)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(45, 22)
        Me.Button3.TabIndex = 48
        Me.Button3.Text = "注册"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Pico
        '
        Me.Pico.BackColor = System.Drawing.Color.Transparent
        Me.Pico.BackgroundImage = CType(resources.GetObject("Pico.BackgroundImage"), System.Drawing.Image)
        Me.Pico.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Pico.Location = New System.Drawing.Point(9, 8)
        Me.Pico.Name = "Pico"
        Me.Pico.Size = New System.Drawing.Size(16, 16)
        Me.Pico.TabIndex = 69
        Me.ToolTip1.SetToolTip(Me.Pico, "全能水果机抽奖软件5.0.1.9")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(26, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(131, 12)
        Me.Label8.TabIndex = 68
        Me.Label8.Text = "全能水果机抽奖软件5.0"
        Me.ToolTip1.SetToolTip(Me.Label8, "全能水果机抽奖软件5.0.1.9")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(763, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 67
        Me.Label9.Text = "使用帮助"
        Me.Label9.Visible = False
        '
        'ZuiXiaoHua
        '
        Me.ZuiXiaoHua.BackColor = System.Drawing.Color.Transparent
        Me.ZuiXiaoHua.BackgroundImage = CType(resources.GetObject("ZuiXiaoHua.BackgroundImage"), System.Drawing.Image)
        Me.ZuiXiaoHua.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ZuiXiaoHua.Location = New System.Drawing.Point(828, 0)
        Me.ZuiXiaoHua.Name = "ZuiXiaoHua"
        Me.ZuiXiaoHua.Size = New System.Drawing.Size(30, 25)
        Me.ZuiXiaoHua.TabIndex = 66
        '
        'GuanBi
        '
        Me.GuanBi.BackColor = System.Drawing.Color.Transparent
        Me.GuanBi.BackgroundImage = CType(resources.GetObject("GuanBi.BackgroundImage"), System.Drawing.Image)
        Me.GuanBi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GuanBi.Location = New System.Drawing.Point(858, 0)
        Me.GuanBi.Name = "GuanBi"
        Me.GuanBi.Size = New System.Drawing.Size(30, 25)
        Me.GuanBi.TabIndex = 65
        '
        'Ld
        '
        Me.Ld.AutoSize = True
        Me.Ld.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ld.Location = New System.Drawing.Point(691, 419)
        Me.Ld.Name = "Ld"
        Me.Ld.Size = New System.Drawing.Size(77, 12)
        Me.Ld.TabIndex = 279
        Me.Ld.Text = "查看抽奖数据"
        '
        'Lc
        '
        Me.Lc.AutoSize = True
        Me.Lc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lc.Location = New System.Drawing.Point(515, 419)
        Me.Lc.Name = "Lc"
        Me.Lc.Size = New System.Drawing.Size(53, 12)
        Me.Lc.TabIndex = 278
        Me.Lc.Text = "修改密码"
        '
        'Lb
        '
        Me.Lb.AutoSize = True
        Me.Lb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lb.Location = New System.Drawing.Point(324, 419)
        Me.Lb.Name = "Lb"
        Me.Lb.Size = New System.Drawing.Size(53, 12)
        Me.Lb.TabIndex = 277
        Me.Lb.Text = "启动抽奖"
        '
        'La
        '
        Me.La.AutoSize = True
        Me.La.Cursor = System.Windows.Forms.Cursors.Hand
        Me.La.Location = New System.Drawing.Point(136, 419)
        Me.La.Name = "La"
        Me.La.Size = New System.Drawing.Size(53, 12)
        Me.La.TabIndex = 276
        Me.La.Text = "抽奖设置"
        '
        'Pd
        '
        Me.Pd.BackColor = System.Drawing.Color.Transparent
        Me.Pd.BackgroundImage = CType(resources.GetObject("Pd.BackgroundImage"), System.Drawing.Image)
        Me.Pd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pd.Location = New System.Drawing.Point(673, 294)
        Me.Pd.Name = "Pd"
        Me.Pd.Size = New System.Drawing.Size(112, 112)
        Me.Pd.TabIndex = 273
        '
        'Pc
        '
        Me.Pc.BackColor = System.Drawing.Color.Transparent
        Me.Pc.BackgroundImage = CType(resources.GetObject("Pc.BackgroundImage"), System.Drawing.Image)
        Me.Pc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pc.Location = New System.Drawing.Point(484, 294)
        Me.Pc.Name = "Pc"
        Me.Pc.Size = New System.Drawing.Size(112, 112)
        Me.Pc.TabIndex = 275
        '
        'Pb
        '
        Me.Pb.BackColor = System.Drawing.Color.Transparent
        Me.Pb.BackgroundImage = CType(resources.GetObject("Pb.BackgroundImage"), System.Drawing.Image)
        Me.Pb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pb.Location = New System.Drawing.Point(295, 294)
        Me.Pb.Name = "Pb"
        Me.Pb.Size = New System.Drawing.Size(112, 112)
        Me.Pb.TabIndex = 274
        '
        'Pa
        '
        Me.Pa.BackColor = System.Drawing.Color.Transparent
        Me.Pa.BackgroundImage = CType(resources.GetObject("Pa.BackgroundImage"), System.Drawing.Image)
        Me.Pa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pa.Location = New System.Drawing.Point(106, 294)
        Me.Pa.Name = "Pa"
        Me.Pa.Size = New System.Drawing.Size(112, 112)
        Me.Pa.TabIndex = 272
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(415, 458)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(124, 20)
        Me.ComboBox1.TabIndex = 271
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label7.Location = New System.Drawing.Point(332, 461)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 12)
        Me.Label7.TabIndex = 270
        Me.Label7.Text = "抽奖启动屏幕"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Yellow
        Me.Label10.Location = New System.Drawing.Point(443, 206)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 280
        Me.Label10.Text = "系统提示"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Ld)
        Me.Controls.Add(Me.Lc)
        Me.Controls.Add(Me.Lb)
        Me.Controls.Add(Me.La)
        Me.Controls.Add(Me.Pd)
        Me.Controls.Add(Me.Pc)
        Me.Controls.Add(Me.Pb)
        Me.Controls.Add(Me.Pa)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Pico)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ZuiXiaoHua)
        Me.Controls.Add(Me.GuanBi)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "全能水果机抽奖软件5.0"
        CType(Me.P1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TKey As System.Windows.Forms.TextBox
    Friend WithEvents LKey As System.Windows.Forms.Label
    Friend WithEvents LCDKey As System.Windows.Forms.Label
    Friend WithEvents TCDKey As System.Windows.Forms.TextBox
    Friend WithEvents BKey As System.Windows.Forms.Button
    Friend WithEvents P1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Pico As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ZuiXiaoHua As System.Windows.Forms.Panel
    Friend WithEvents GuanBi As System.Windows.Forms.Panel
    Friend WithEvents Ld As System.Windows.Forms.Label
    Friend WithEvents Lc As System.Windows.Forms.Label
    Friend WithEvents Lb As System.Windows.Forms.Label
    Friend WithEvents La As System.Windows.Forms.Label
    Friend WithEvents Pd As System.Windows.Forms.Panel
    Friend WithEvents Pc As System.Windows.Forms.Panel
    Friend WithEvents Pb As System.Windows.Forms.Panel
    Friend WithEvents Pa As System.Windows.Forms.Panel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
