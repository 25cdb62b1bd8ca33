' The draw screen that 启动抽奖 opens. It reads the settings that Form2 saves in qnbase row 1 and
' the prizes in jiangxiang; Enter or Space starts and stops the cursor, Esc closes the screen.
Public Class Form3
    Inherits System.Windows.Forms.Form

    Dim qn As DataRow '设置
    Dim JX As New DataTable '奖项，按 Q8,Q0 排序
    Dim GeZi As New List(Of DataRow) '奖盘四周的格子
    Dim HangShu, LieShu, KuanDu, GaoDu, ShangJianJu, ZuoJianJu, GuangBiao, XiaYiHang As Integer
    Dim TiShi As String = ""
    Dim KaiShi As Date
    Dim WithEvents JiShi As New Timer
    Dim ShengYin As New System.Media.SoundPlayer
    Dim SuiJi As New Random
    Dim ZhongJian As New StringFormat
    Dim ZiTi As New Font("宋体", 16)
    Dim KuangBi As New Pen(Color.Red, 6)
    Dim GuangBiaoTu(5) As Image '滚动光标, 光标影1, 光标影2, 中奖光标 (Q8-Q11), 送奖滚动光标, 送奖中奖光标 (Q134, Q135)
    Dim SongShu As Integer '送奖: extra rolls still to come
    Dim SongZhong As Boolean 'the roll is a 送奖 roll
    Dim ZhongLe As Boolean '光标停在中奖的格子上
    Friend WithEvents AnNiu As New Label '抽奖按钮
    Friend WithEvents Logo As New Label
    Dim ShengYu As Integer '剩余抽奖次数
    Dim TiJiao() As String = {"", "", "", "", ""} '提交的数据, shuru 1-5
    Dim CiShu As New Label

    ' A qnbase setting, or def where Form2_Load would show its default (null or empty).
    Function Q(ByVal name As String, ByVal def As String) As String
        If IsDBNull(qn(name)) OrElse qn(name) = "" Then Return def
        Return qn(name)
    End Function

    ' Stored paths are relative to the program folder, as Form2 reads them, and may hold backslashes.
    Function LuJing(ByVal p As String) As String
        Return Application.StartupPath & "/" & Replace(p, "\", "/")
    End Function

    Function TuPian(ByVal p As String) As Image
        Dim t As Image = Image.FromFile(LuJing(p))
        TuPian = New Bitmap(t)
        t.Dispose()
    End Function

    Function DuBiao(ByVal sql As String) As DataTable
        Dim cn As New OleDbConnection(Form1.DB_CnStr())
        cn.Open()
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(New OleDbCommand(sql, cn))
        da.Fill(ds, "t")
        cn.Close()
        Return ds.Tables(0)
    End Function

    Private Sub Form3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        qn = DuBiao("select * from qnbase where Q0=1").Rows(0)
        Text = "抽奖"
        DoubleBuffered = True
        KeyPreview = True
        ZhongJian.Alignment = StringAlignment.Center
        ZhongJian.LineAlignment = StringAlignment.Center
        ' 抽奖启动屏幕: index 0 is the current screen, index i is Screen.AllScreens(i - 1).
        Dim i As Integer = Form1.ComboBox1.SelectedIndex
        Dim pm As Screen = If(i > 0, Screen.AllScreens(i - 1), Screen.FromControl(Form1))
        StartPosition = FormStartPosition.Manual
        If Q("Q13", "0") = "0" Then
            FormBorderStyle = FormBorderStyle.None
            Bounds = pm.Bounds
        Else
            Size = New Size(Val(Q("Q42", "800")), Val(Q("Q43", "600")))
            Location = New Point(pm.Bounds.X + (pm.Bounds.Width - Width) \ 2, pm.Bounds.Y + (pm.Bounds.Height - Height) \ 2)
        End If
        Try
            BackgroundImage = TuPian(Q("Q1", ""))
        Catch ex As Exception
        End Try
        PaiBu(Me, Q("Q2", ""))
        If Q("Q127", "1") = "0" Then BiaoTi(Q("Q20", ""), Q("Q21", ""), Q("Q23", ""), Q("Q24", ""))
        If Q("Q128", "1") = "0" Then BiaoTi(Q("Q25", ""), Q("Q26", ""), Q("Q28", ""), Q("Q29", ""))
        HangShu = Val(Q("Q129", "4")) : LieShu = Val(Q("Q130", "4"))
        ShangJianJu = Val(Q("Q131", "0")) : ZuoJianJu = Val(Q("Q132", "0"))
        ' Without a cell size the board takes most of the window.
        KuanDu = Val(Q("Q4", "0")) : GaoDu = Val(Q("Q5", "0"))
        If KuanDu <= 0 Then KuanDu = ClientSize.Width * 0.8 / LieShu - ZuoJianJu
        If GaoDu <= 0 Then GaoDu = ClientSize.Height * 0.7 / HangShu - ShangJianJu
        For j As Integer = 0 To 5
            Try
                GuangBiaoTu(j) = TuPian(Q("Q" & If(j < 4, j + 8, j + 130), ""))
            Catch ex As Exception
            End Try
        Next
        ' 抽奖按钮 and Logo图片 (基础设置) when ticked; a Logo 左距 of "c" or none centres it.
        If Q("Q57", "1") = "0" Then TuBiao(AnNiu, Q("Q58", ""), Q("Q59", ""), Q("Q60", ""), Q("Q61", ""), Q("Q62", ""))
        If Q("Q121", "1") = "0" Then TuBiao(Logo, Q("Q122", ""), Q("Q123", ""), Q("Q124", ""), Q("Q125", ""), Q("Q126", "c"))
        DuJiangXiang()
        ' 显示剩余抽奖次数 in its font at its 上距/左距; the default font is Form2_Load's.
        If Q("Q27", "1") = "0" AndAlso Q("Q63", "1") = "0" Then
            CiShu.AutoSize = True
            CiShu.BackColor = Color.Transparent
            DaZiTi(CiShu, Q("Q64", ""))
            CiShu.Location = New Point(Val(Q("Q66", "")), Val(Q("Q65", "")))
            CiShu.Text = "剩余抽奖次数：0"
            Controls.Add(CiShu)
        End If
        BoFang(Q("Q108", ""), False)
    End Sub

    ' A window's background laid out as Form2's 背景布局 choice bj says; other values leave it.
    Sub PaiBu(ByVal w As Form, ByVal bj As String)
        Dim i As Integer = Array.IndexOf(New String() {"自适应", "正常", "平铺", "居中", "拉伸"}, bj)
        If i >= 0 Then w.BackgroundImageLayout = New ImageLayout() {ImageLayout.Zoom, ImageLayout.None, ImageLayout.Tile, ImageLayout.Center, ImageLayout.Stretch}(i)
    End Sub

    ' A window this screen opens (Form6, Form9): with 全屏运行 (column qp) ticked its whole screen,
    ' else kd x gd at the columns sj (上距) and zj (左距) on it, centred where they are empty.
    Sub ChuangKou(ByVal w As Form, ByVal qp As String, ByVal kd As String, ByVal gd As String, ByVal sj As String, ByVal zj As String)
        Dim pm As Rectangle = Screen.FromControl(Me).Bounds
        If Q(qp, "1") = "0" Then
            w.FormBorderStyle = FormBorderStyle.None
            w.Bounds = pm
        Else
            w.Size = New Size(Val(kd), Val(gd))
            w.Location = New Point(pm.X + Val(Q(zj, (pm.Width - w.Width) \ 2)), pm.Y + Val(Q(sj, (pm.Height - w.Height) \ 2)))
        End If
    End Sub

    ' A text in the font string that Form2's font buttons write, Form2_Load's default where it is
    ' empty or bad.
    Sub DaZiTi(ByVal c As Control, ByVal zt As String)
        c.Font = New Font("宋体", 42.0!, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte))
        Form2.ShuruZiTi(c, zt)
    End Sub

    Private Sub Form3_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Activate()
    End Sub

    ' A picture at width, height, top and left; without a size the picture's own, without a left
    ' (or "c") centred. The draw button without a picture says 抽奖.
    Sub TuBiao(ByVal l As Label, ByVal tu As String, ByVal kd As String, ByVal gd As String, ByVal sj As String, ByVal zj As String)
        Try
            l.BackgroundImage = TuPian(tu)
            l.Size = l.BackgroundImage.Size
        Catch ex As Exception
            If l Is Logo Then Exit Sub
            l.Text = "抽奖"
            l.Font = ZiTi
            l.TextAlign = ContentAlignment.MiddleCenter
            l.BackColor = Color.Gold
            l.Size = New Size(120, 50)
        End Try
        l.BackgroundImageLayout = ImageLayout.Stretch
        If Val(kd) > 0 Then l.Width = Val(kd)
        If Val(gd) > 0 Then l.Height = Val(gd)
        l.Location = New Point(If(zj = "" OrElse zj = "c", (ClientSize.Width - l.Width) \ 2, Val(zj)), Val(sj))
        Controls.Add(l)
    End Sub

    Private Sub AnNiu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnNiu.Click
        AnJian()
    End Sub

    ' Enter, Space and the draw button start a draw, or stop the one that rolls.
    Sub AnJian()
        If SongShu > 0 Then Exit Sub
        If JiShi.Enabled Then TingZhi(Nothing) Else SongZhong = False : QiDong()
    End Sub

    ' A title with the font string that Form2.B21_Click writes: colour, name, size, unit, charset,
    ' vertical, bold, italic, underline, strikeout; Form2_Load's default where it is empty or bad.
    Sub BiaoTi(ByVal wz As String, ByVal zt As String, ByVal sj As String, ByVal zj As String)
        Dim l As New Label
        l.Text = wz
        l.AutoSize = True
        l.BackColor = Color.Transparent
        l.ForeColor = Color.Black
        DaZiTi(l, zt)
        Controls.Add(l)
        ' Without a position the title is centred, below the one before it.
        l.Location = New Point(If(zj = "", (ClientSize.Width - l.PreferredWidth) \ 2, Val(zj)), If(sj = "", XiaYiHang, Val(sj)))
        XiaYiHang = l.Top + l.PreferredHeight
    End Sub

    ' Reads the prizes and fills the 2 x columns + 2 x (rows - 2) cells round the board with them in
    ' turn; with 滚动名单 剩余 only prizes with some left.
    Sub DuJiangXiang()
        JX = DuBiao("select * from jiangxiang order by Q8 asc,Q0 asc")
        JX.Columns.Add("Tu", GetType(Image))
        Dim mingDan As New List(Of DataRow)
        For Each r As DataRow In JX.Rows
            Try
                r("Tu") = TuPian(r("Q11").ToString)
            Catch ex As Exception
            End Try
            If Q("Q144", "全部") <> "剩余" OrElse Val(r("Q5").ToString) > 0 Then mingDan.Add(r)
        Next
        GeZi.Clear()
        If mingDan.Count > 0 Then
            For i As Integer = 0 To 2 * LieShu + 2 * (HangShu - 2) - 1
                GeZi.Add(mingDan(i Mod mingDan.Count))
            Next
        End If
        GuangBiao = GuangBiao Mod Math.Max(GeZi.Count, 1)
        TiShi = If(KeChouDe.Count = 0, "没有可以抽取的奖项", "")
        Invalidate()
    End Sub

    Function QuanZhong(ByVal r As DataRow) As Integer
        Return Val(r(If(Q("Q16", "") = "按概率出奖", "Q4", "Q5")).ToString)
    End Function

    ' A prize can be drawn when it is on the board and has weight (按概率出奖) or some left; in the
    ' trial only the first 3 prizes.
    Function KeChou(ByVal r As DataRow) As Boolean
        If Not Form1.ZhuCeBool AndAlso JX.Rows.IndexOf(r) >= 3 Then Return False
        Return GeZi.Contains(r) AndAlso QuanZhong(r) > 0
    End Function

    Function KeChouDe() As List(Of DataRow)
        KeChouDe = New List(Of DataRow)
        For Each r As DataRow In JX.Rows
            If KeChou(r) Then KeChouDe.Add(r)
        Next
    End Function

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Space Then
            AnJian()
        ElseIf JiShi.Enabled AndAlso SongShu = 0 Then
            ' 快捷键 (jiangxiang.Q7, 0-9 on either keypad or a-z) stops on its prize when that prize can be drawn.
            Dim jian As String = ""
            If e.KeyCode >= Keys.A AndAlso e.KeyCode <= Keys.Z Then jian = LCase(ChrW(e.KeyCode))
            If e.KeyCode >= Keys.D0 AndAlso e.KeyCode <= Keys.D9 Then jian = ChrW(e.KeyCode)
            If e.KeyCode >= Keys.NumPad0 AndAlso e.KeyCode <= Keys.NumPad9 Then jian = ChrW(e.KeyCode - Keys.NumPad0 + Keys.D0)
            For Each r As DataRow In JX.Rows
                If r("Q7").ToString <> "" AndAlso r("Q7").ToString = jian AndAlso KeChou(r) Then
                    TingZhi(r)
                    Exit For
                End If
            Next
        End If
    End Sub

    ' Starts a roll; a 送奖 roll at 送奖滚动速度 with 送奖滚动音乐.
    Sub QiDong()
        ' 是否需要提交数据才能参与抽奖: with no draws left the player's data first; it gives 每人参加抽奖次数.
        ' A 送奖 roll needs none and takes none.
        If Q("Q27", "1") = "0" AndAlso ShengYu <= 0 AndAlso Not SongZhong Then
            Dim f As New Form9(Me)
            Dim jieGuo As DialogResult = f.ShowDialog(Me)
            Focus() ' the keyboard back from the closed window
            If jieGuo <> DialogResult.OK Then Exit Sub
            TiJiao = f.ZhiS
            ShengYu = Val(Q("Q33", "1"))
        End If
        DuJiangXiang()
        If TiShi <> "" Then SongShu = 0 : Exit Sub
        If Not SongZhong Then ShengYu -= 1
        CiShu.Text = "剩余抽奖次数：" & ShengYu
        KaiShi = Now
        ZhongLe = False
        JiShi.Interval = Val(If(SongZhong, Q("Q133", "70"), Q("Q15", "70")))
        BoFang(If(SongZhong, Q("Q136", ""), Q("Q17", "")), True)
        JiShi.Start()
    End Sub

    Private Sub JiShi_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles JiShi.Tick
        GuangBiao = (GuangBiao + 1) Mod GeZi.Count
        Invalidate()
        If (SongZhong OrElse Q("Q106", "1") = "0") AndAlso (Now - KaiShi).TotalSeconds >= Val(Q("Q14", "4")) Then TingZhi(Nothing)
    End Sub

    ' Stops on r, or on a prize drawn by weight, records the win and, 按实际奖品数出奖, lowers Q5;
    ' then a prize's 送奖数 (Q10) rolls that many more times by itself, and those wins give none.
    Sub TingZhi(ByVal r As DataRow)
        JiShi.Stop()
        ShengYin.Stop()
        If r Is Nothing Then
            Dim ke As List(Of DataRow) = KeChouDe()
            Dim x As Integer = 0
            For Each k As DataRow In ke
                x += QuanZhong(k)
            Next
            x = SuiJi.Next(x)
            For Each k As DataRow In ke
                x -= QuanZhong(k)
                If x < 0 Then r = k : Exit For
            Next
        End If
        Do Until GeZi(GuangBiao) Is r
            GuangBiao = (GuangBiao + 1) Mod GeZi.Count
        Loop
        ZhongLe = True
        Invalidate()
        Dim cn As New OleDbConnection(Form1.DB_CnStr())
        cn.Open()
        Dim cmd As New OleDbCommand("insert into zhongjiang(Q1,Q2,Q3,Q4,Q5,Q6,Q7,Q8) values(?,?,?,?,?,?,?,?)", cn)
        cmd.Parameters.AddWithValue("@q1", r("Q1").ToString)
        cmd.Parameters.AddWithValue("@q2", r("Q0"))
        cmd.Parameters.AddWithValue("@q3", Format(Now(), "yyyy-MM-dd HH:mm:ss"))
        For i As Integer = 0 To 4
            cmd.Parameters.AddWithValue("@q" & (i + 4), TiJiao(i))
        Next
        cmd.ExecuteNonQuery()
        If Q("Q16", "") <> "按概率出奖" Then
            cmd = New OleDbCommand("update jiangxiang set [q5]=[q5]-1 where [q0]=?", cn)
            cmd.Parameters.AddWithValue("@q0", r("Q0"))
            cmd.ExecuteNonQuery()
        End If
        cn.Close()
        BoFang(r("Q3").ToString, False)
        If Q("Q34", "1") = "0" Then
            Using w As New Form6(Me, r)
                w.ShowDialog(Me)
            End Using
            Focus()
        End If
        If SongZhong Then SongShu -= 1 Else SongShu = Val(r("Q10").ToString)
        If SongShu > 0 Then SongZhong = True : QiDong()
    End Sub

    ' As Form2.PlayFile; a sound that fails to play stops nothing.
    Sub BoFang(ByVal p As String, ByVal xunHuan As Boolean)
        If p = "" Then Exit Sub
        Try
            ShengYin.SoundLocation = LuJing(p)
            ShengYin.Load()
            If xunHuan Then ShengYin.PlayLooping() Else ShengYin.Play()
        Catch ex As Exception
        End Try
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The board at 奖盘设置's 左距 and 上距 (高级设置), else centred.
        Dim x0 As Integer = If(Q("Q7", "") = "", (ClientSize.Width - LieShu * (KuanDu + ZuoJianJu) + ZuoJianJu) \ 2, Val(Q("Q7", "")))
        Dim y0 As Integer = If(Q("Q6", "") = "", (ClientSize.Height - HangShu * (GaoDu + ShangJianJu) + ShangJianJu) \ 2, Val(Q("Q6", "")))
        For i As Integer = 0 To 2 * LieShu + 2 * (HangShu - 2) - 1
            Dim c As Point = WeiZhi(i)
            Dim rc As New Rectangle(x0 + c.X * (KuanDu + ZuoJianJu), y0 + c.Y * (GaoDu + ShangJianJu), KuanDu, GaoDu)
            ' The cursor's picture for this cell: 滚动光标 and its two 光标影 behind it while it rolls,
            ' 中奖光标 where it stopped, their 送奖 pictures in a 送奖 roll; without the picture the cursor cell is gold with a red frame.
            Dim n As Integer = Math.Max(GeZi.Count, 1)
            Dim tu As Image = Nothing
            If i = GuangBiao Then tu = GuangBiaoTu(If(ZhongLe, 3, 0))
            If i = GuangBiao AndAlso SongZhong Then tu = GuangBiaoTu(If(ZhongLe, 5, 4))
            If JiShi.Enabled AndAlso i = (GuangBiao + n - 1) Mod n Then tu = GuangBiaoTu(1)
            If JiShi.Enabled AndAlso i = (GuangBiao + n - 2) Mod n Then tu = GuangBiaoTu(2)
            Dim huang As Boolean = i = GuangBiao AndAlso tu Is Nothing
            e.Graphics.FillRectangle(If(huang, Brushes.Gold, Brushes.White), rc)
            If i < GeZi.Count Then
                If IsDBNull(GeZi(i)("Tu")) Then
                    e.Graphics.DrawString(GeZi(i)("Q1").ToString, ZiTi, Brushes.Black, rc, ZhongJian)
                Else
                    e.Graphics.DrawImage(GeZi(i)("Tu"), rc)
                End If
            End If
            If tu IsNot Nothing Then e.Graphics.DrawImage(tu, rc)
            e.Graphics.DrawRectangle(If(huang, KuangBi, Pens.Gray), rc)
        Next
        e.Graphics.DrawString(TiShi, ZiTi, Brushes.Red, ClientRectangle, ZhongJian)
    End Sub

    ' Cell i clockwise from the top left corner, as (column, row).
    Function WeiZhi(ByVal i As Integer) As Point
        If i < LieShu Then Return New Point(i, 0)
        i -= LieShu
        If i < HangShu - 2 Then Return New Point(LieShu - 1, i + 1)
        i -= HangShu - 2
        If i < LieShu Then Return New Point(LieShu - 1 - i, HangShu - 1)
        Return New Point(0, HangShu - 2 - (i - LieShu))
    End Function

    Private Sub Form3_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        JiShi.Stop()
        ShengYin.Stop()
    End Sub
End Class
