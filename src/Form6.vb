' 中奖提示: the window the draw screen opens after a win when 提示设置's 是否显示中奖提示框 (Q34) is
' ticked, built from the settings of that tab (a ticked box is stored as "0"). 确定 and 关闭 close it,
' as do Enter and Esc; with 自动关闭 it closes by itself after Q37 seconds.
Public Class Form6
    Inherits System.Windows.Forms.Form
    Friend WithEvents BQueDing As New Button
    Friend WithEvents BGuanBi As New Button
    Friend WithEvents LTiShi As New Label
    Friend WithEvents LMingCheng As New Label
    Friend WithEvents PTu As New PictureBox
    Friend WithEvents QieHuan As New Timer
    Friend WithEvents ZiDong As New Timer
    Dim f3 As Form3
    Dim BeiJing1, BeiJing2 As Image
    Dim XiaYiHang As Integer

    Function Q(ByVal name As String, ByVal def As String) As String
        Return f3.Q(name, def)
    End Function

    ' r: the prize won, a row of the draw screen's prizes (its picture already in "Tu").
    Public Sub New(ByVal f As Form3, ByVal r As DataRow)
        f3 = f
        KeyPreview = True
        StartPosition = FormStartPosition.Manual
        ' 显示标题: the title bar with the text beside it; else none.
        If Q("Q73", "1") = "0" Then
            Text = Q("Q35", "")
            FormBorderStyle = FormBorderStyle.FixedDialog
        Else
            FormBorderStyle = FormBorderStyle.None
        End If
        f.ChuangKou(Me, "Q74", Q("Q38", "600"), Q("Q39", "400"), "Q40", "Q41")
        ' 背景图片1 and 背景图片2, taking turns every 背景切换速度 ms when both are set.
        Try
            BeiJing1 = f.TuPian(Q("Q137", ""))
        Catch ex As Exception
        End Try
        Try
            BeiJing2 = f.TuPian(Q("Q75", ""))
        Catch ex As Exception
        End Try
        BackgroundImage = If(BeiJing1, BeiJing2)
        f.PaiBu(Me, Q("Q103", ""))
        If BeiJing1 IsNot Nothing AndAlso BeiJing2 IsNot Nothing Then
            QieHuan.Interval = Val(Q("Q138", "400"))
            QieHuan.Start()
        End If
        If Q("Q88", "1") = "0" Then WenZi(LTiShi, Q("Q89", ""), Q("Q90", ""), Q("Q91", ""), Q("Q92", ""))
        If Q("Q93", "1") = "0" Then WenZi(LMingCheng, r("Q1").ToString, Q("Q94", ""), Q("Q95", ""), Q("Q96", ""))
        If Q("Q97", "1") = "0" AndAlso Not IsDBNull(r("Tu")) Then
            PTu.Image = r("Tu")
            PTu.SizeMode = PictureBoxSizeMode.StretchImage
            PTu.BackColor = Color.Transparent
            PTu.Size = New Size(Val(Q("Q99", PTu.Image.Width)), Val(Q("Q100", PTu.Image.Height)))
            FangZhi(PTu, Q("Q101", ""), Q("Q102", ""))
        End If
        AnNiu(BQueDing, 76, "确定")
        AnNiu(BGuanBi, 82, "关闭")
        If Q("Q36", "1") = "0" Then
            ZiDong.Interval = Math.Max(Val(Q("Q37", "5")) * 1000, 1)
            ZiDong.Start()
        End If
    End Sub

    ' 提示信息 or 奖项名称 in its font string (Form2_Load's default where it is empty).
    Sub WenZi(ByVal l As Label, ByVal wz As String, ByVal zt As String, ByVal sj As String, ByVal zj As String)
        l.Text = wz
        l.BackColor = Color.Transparent
        f3.DaZiTi(l, zt)
        l.Size = l.PreferredSize
        FangZhi(l, sj, zj)
    End Sub

    ' c at 上距 sj and 左距 zj; without them centred across, below the one before it.
    Sub FangZhi(ByVal c As Control, ByVal sj As String, ByVal zj As String)
        c.Location = New Point(If(zj = "", (ClientSize.Width - c.Width) \ 2, Val(zj)), If(sj = "", XiaYiHang, Val(sj)))
        XiaYiHang = c.Bottom
        Controls.Add(c)
    End Sub

    ' 确定 (Q76 on) or 关闭 (Q82 on): the next columns hold its picture, 宽, 高, 上距 and 左距; without
    ' a picture it shows its text, without a size the picture's (or 80 x 30), without a place 确定
    ' sits at the bottom centre and 关闭 at the top right.
    Sub AnNiu(ByVal b As Button, ByVal n As Integer, ByVal wz As String)
        If Q("Q" & n, "1") <> "0" Then Exit Sub
        b.Text = wz
        ' Not focused on opening: under Mono a focused button clicks on the release of the Space
        ' that drew the prize.
        b.TabStop = False
        b.Size = New Size(80, 30)
        Try
            b.BackgroundImage = f3.TuPian(Q("Q" & n + 1, ""))
            b.BackgroundImageLayout = ImageLayout.Stretch
            b.Size = b.BackgroundImage.Size
            b.Text = ""
        Catch ex As Exception
        End Try
        b.Size = New Size(Val(Q("Q" & n + 2, b.Width)), Val(Q("Q" & n + 3, b.Height)))
        Dim p As Point = If(n = 76, New Point((ClientSize.Width - b.Width) \ 2, ClientSize.Height - b.Height - 20), New Point(ClientSize.Width - b.Width - 10, 10))
        b.Location = New Point(Val(Q("Q" & n + 5, p.X)), Val(Q("Q" & n + 4, p.Y)))
        Controls.Add(b)
    End Sub

    Private Sub Form6_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Escape Then Close()
    End Sub

    Private Sub BQueDing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BQueDing.Click
        Close()
    End Sub

    Private Sub BGuanBi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BGuanBi.Click
        Close()
    End Sub

    Private Sub QieHuan_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles QieHuan.Tick
        BackgroundImage = If(BackgroundImage Is BeiJing1, BeiJing2, BeiJing1)
    End Sub

    Private Sub ZiDong_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZiDong.Tick
        Close()
    End Sub

    Private Sub Form6_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        QieHuan.Stop()
        ZiDong.Stop()
    End Sub
End Class
