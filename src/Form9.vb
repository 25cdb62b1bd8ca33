' 互动设置: the data a player submits before drawing. Form3 opens it when 是否需要提交数据才能参与抽奖
' (Q27) is ticked; each shuru row whose 显示 (Q11) is ticked gives a label and a box, in the order of
' 顺序 (Q9). 确定 checks them by 类型 (Q8) and 允许重复 and leaves the values in ZhiS (row n at n - 1).
Public Class Form9
    Inherits System.Windows.Forms.Form
    Friend WithEvents BiaoTi As New Label
    Friend WithEvents QueDing As New Button
    Friend WithEvents GuanBi As New Button
    Friend KuangS As New List(Of TextBox)
    Friend ZhiS() As String = {"", "", "", "", ""}
    Dim ZhuPing As Form3

    ' Settings are read through the draw screen's Q; where a size or place is empty the window is
    ' 400 x 300 and centred, the rows stack from the top and the buttons sit centred at the bottom.
    Public Sub New(ByVal f As Form3)
        ZhuPing = f
        Text = "提交数据"
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.Manual
        ShowInTaskbar = False
        f.ChuangKou(Me, "Q46", f.Q("Q47", "400"), f.Q("Q48", "300"), "Q50", "Q51")
        Try
            BackgroundImage = f.TuPian(f.Q("Q49", ""))
        Catch ex As Exception
        End Try
        f.PaiBu(Me, f.Q("Q98", ""))
        Dim y As Integer = 20
        If f.Q("Q45", "1") = "0" Then
            BiaoTi.Text = f.Q("Q32", "")
            BiaoTi.Font = New Font("宋体", 16, FontStyle.Bold)
            BiaoTi.AutoSize = True
            BiaoTi.BackColor = Color.Transparent
            BiaoTi.Location = New Point((ClientSize.Width - BiaoTi.PreferredWidth) \ 2, y)
            Controls.Add(BiaoTi)
            y += BiaoTi.PreferredHeight + 20
        End If
        ' 顺序 is the row number where Form2 shows it empty. A row goes at its 上距/左距, else below
        ' the one before; 间距 parts its label from its box.
        Dim sr As DataTable = f.DuBiao("select * from shuru where [q0] between 1 and 5 and [q11]='0'")
        sr.Columns.Add("PX", GetType(Integer))
        For Each r As DataRow In sr.Rows
            r("PX") = Val(Zhi(r, "Q9", r("Q0").ToString))
        Next
        For Each r As DataRow In sr.Select("", "PX, Q0")
            Dim lb As New Label
            lb.Text = r("Q1").ToString
            lb.AutoSize = True
            lb.BackColor = Color.Transparent
            Form2.ShuruZiTi(lb, r("Q2").ToString)
            Dim tb As New TextBox
            Form2.ShuruZiTi(tb, r("Q3").ToString)
            tb.Tag = r
            If Zhi(r, "Q7", "") <> "" Then tb.AutoSize = False
            If Zhi(r, "Q4", "") <> "" Then y = Val(r("Q4").ToString)
            Dim x As Integer = Val(Zhi(r, "Q5", "20"))
            lb.Location = New Point(x, y)
            tb.SetBounds(x + lb.PreferredWidth + Val(Zhi(r, "Q12", "10")), y, Val(Zhi(r, "Q6", "200")), Val(Zhi(r, "Q7", tb.Height)))
            Controls.AddRange(New Control() {lb, tb})
            KuangS.Add(tb)
            y = Math.Max(lb.Bottom, tb.Bottom) + 10
        Next
        Dim xianShiGuanBi As Boolean = f.Q("Q72", "1") = "0"
        AnNiu(QueDing, "确定", f.Q("Q52", ""), f.Q("Q53", "80"), f.Q("Q54", "30"))
        AnNiu(GuanBi, "关闭", f.Q("Q67", ""), f.Q("Q68", "80"), f.Q("Q69", "30"))
        Dim kd As Integer = QueDing.Width + If(xianShiGuanBi, GuanBi.Width + 20, 0)
        QueDing.Location = New Point(If(f.Q("Q56", "") = "", (ClientSize.Width - kd) \ 2, Val(f.Q("Q56", ""))), If(f.Q("Q55", "") = "", ClientSize.Height - QueDing.Height - 20, Val(f.Q("Q55", ""))))
        GuanBi.Location = New Point(If(f.Q("Q71", "") = "", (ClientSize.Width + kd) \ 2 - GuanBi.Width, Val(f.Q("Q71", ""))), If(f.Q("Q70", "") = "", ClientSize.Height - GuanBi.Height - 20, Val(f.Q("Q70", ""))))
        Controls.Add(QueDing)
        AcceptButton = QueDing
        If xianShiGuanBi Then
            Controls.Add(GuanBi)
            CancelButton = GuanBi
        End If
    End Sub

    ' A shuru column, or def where it is empty.
    Function Zhi(ByVal r As DataRow, ByVal q As String, ByVal def As String) As String
        Return If(r(q).ToString = "", def, r(q).ToString)
    End Function

    ' A button with its picture (its text where the picture fails) and size.
    Sub AnNiu(ByVal b As Button, ByVal wz As String, ByVal tp As String, ByVal k As String, ByVal g As String)
        b.Text = wz
        Try
            b.BackgroundImage = ZhuPing.TuPian(tp)
            b.BackgroundImageLayout = ImageLayout.Stretch
            b.Text = ""
        Catch ex As Exception
        End Try
        b.Size = New Size(Val(k), Val(g))
    End Sub

    ' 类型 where Q8 is empty is the one choice Form2 offers for the row. 公式 (row 5): Form2 only
    ' stores T44's text in Q44 and nothing says how it checks, so any text passes.
    Private Sub QueDing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles QueDing.Click
        For Each tb As TextBox In KuangS
            Dim r As DataRow = tb.Tag
            Dim n As Integer = r("Q0")
            Dim v As String = Trim(tb.Text)
            Dim dui As Boolean = True
            Select Case Zhi(r, "Q8", New String() {"文本", "手机", "身份证", "文本", "公式"}(n - 1))
                Case "文本"
                    dui = v <> ""
                Case "手机"
                    dui = v Like "1##########"
                Case "身份证"
                    dui = UCase(v) Like "##############[0-9X]" OrElse UCase(v) Like "#################[0-9X]"
            End Select
            If Not dui Then
                MsgBox("请正确填写" & r("Q1").ToString & "。")
                tb.Focus()
                Exit Sub
            End If
            ' 允许重复 of rows 1 to 4 (Q105, Q30, Q31, Q104) unticked: a value already stored with a win is refused.
            If n < 5 AndAlso ZhuPing.Q(New String() {"Q105", "Q30", "Q31", "Q104"}(n - 1), "1") <> "0" AndAlso YiYou(n, v) Then
                MsgBox(r("Q1").ToString & "已经提交过，不能重复。")
                tb.Focus()
                Exit Sub
            End If
            ZhiS(n - 1) = v
        Next
        DialogResult = DialogResult.OK
    End Sub

    ' Whether a win holds v for shuru row n (zhongjiang.Q4 to Q8 for rows 1 to 5).
    Function YiYou(ByVal n As Integer, ByVal v As String) As Boolean
        Dim cn As New OleDbConnection(Form1.DB_CnStr())
        cn.Open()
        Dim cmd As New OleDbCommand("select count(*) from zhongjiang where [q" & (n + 3) & "]=?", cn)
        cmd.Parameters.AddWithValue("@v", v)
        YiYou = cmd.ExecuteScalar() > 0
        cn.Close()
    End Function

    Private Sub GuanBi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GuanBi.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
