' What Forma2's code calls and did not hold, as Form2 has it: the database path, picture shrinking,
' sound, the prize list in Panel1 (ShowJX, its row handlers and the shortcut list), and shuru,
' which fills the five input rows. Saving helpers for the handlers in Forma2.BasicSettings.vb.
Partial Public Class Forma2
    Inherits System.Windows.Forms.Form

    ' False while ShowJX builds the prize rows, so their handlers save nothing then. ShowJX sets it
    ' True at its end, so while the load goes on (shuru, the settings read) the handlers save.
    Private isFirstPostBack As Boolean = False
    Dim JX2Str As String = ""
    Dim ShowJXGLbool As Boolean = False

    Function DB_CnStr() As String
        Return Form1.DB_CnStr()
    End Function

    ' Shrinks so the longer side is at most Int_SmallSize (GetMinPic1: Int_SmallSize1).
    Private Function GetMinPic(ByVal MaxPic As Image) As Image
        If Not (MaxPic.Height > Int_SmallSize Or MaxPic.Width > Int_SmallSize) Then Return MaxPic
        If MaxPic.Height > MaxPic.Width Then Return New Bitmap(MaxPic, New Size(MaxPic.Width / (MaxPic.Height / Int_SmallSize), Int_SmallSize))
        Return New Bitmap(MaxPic, New Size(Int_SmallSize, MaxPic.Height / (MaxPic.Width / Int_SmallSize)))
    End Function
    Private Function GetMinPic1(ByVal MaxPic As Image) As Image
        If Not (MaxPic.Height > Int_SmallSize1 Or MaxPic.Width > Int_SmallSize1) Then Return MaxPic
        If MaxPic.Height > MaxPic.Width Then Return New Bitmap(MaxPic, New Size(MaxPic.Width / (MaxPic.Height / Int_SmallSize1), Int_SmallSize1))
        Return New Bitmap(MaxPic, New Size(Int_SmallSize1, MaxPic.Height / (MaxPic.Width / Int_SmallSize1)))
    End Function

    Sub PlayFile(ByVal WavPath As String)
        If WavPath = "" Or Strings.Right(WavPath, 4) <> ".wav" Then
            SoundPlayer.Stop()
            Exit Sub
        End If
        SoundPlayer.SoundLocation = WavPath
        Try
            SoundPlayer.Load()
            SoundPlayer.Play()
        Catch ex As Exception
        End Try
    End Sub

    ' Saves one value to column IdStr of the row q0=IdInt of qnbase (or of BiaoStr).
    Sub EditTextSub(ByVal NameStr As String, ByVal IdStr As String, ByVal IdInt As Integer, Optional ByVal BiaoStr As String = "qnbase")
        Dim OleCn As New OleDb.OleDbConnection
        OleCn.ConnectionString = DB_CnStr()
        OleCn.Open()
        Dim YSCm As New OleDb.OleDbCommand("update " & BiaoStr & " set [" & IdStr & "]=? where [q0]=?", OleCn)
        YSCm.Parameters.AddWithValue("@NameStr", If(NameStr, ""))
        YSCm.Parameters.AddWithValue("@q0", IdInt)
        YSCm.ExecuteNonQuery()
        OleCn.Close()
        OleCn = Nothing
    End Sub

    ' The whole number a box holds: "" for text that is not a number; with MoRen given, MoRen for
    ' that and for a negative number.
    Function ZhengShu(ByVal s As String, Optional ByVal MoRen As String = "") As String
        If Not IsNumeric(s) OrElse Math.Abs(CDbl(s)) >= Integer.MaxValue Then Return MoRen
        If MoRen <> "" AndAlso CDbl(s) < 0 Then Return MoRen
        Return CInt(s)
    End Function

    ' Lets the user pick a font and colour for b, shows them on b, and gives them back as the
    ' load reads them: colour, name, size, unit, charset, vertical, bold, italic, underline,
    ' strikeout.
    Function ZiTiStr(ByVal b As Control) As String
        FontDialog1.Font = b.Font
        FontDialog1.Color = b.ForeColor
        FontDialog1.ShowDialog()
        b.Font = FontDialog1.Font
        b.ForeColor = FontDialog1.Color
        Dim TmpStr As String = ColorTranslator.ToHtml(FontDialog1.Color)
        For Each v As String In Split(Mid(b.Font.ToString, 2, Len(b.Font.ToString) - 2), ",")
            TmpStr = TmpStr & "," & Replace(Replace(Split(v, "=")(1), "True", "1"), "False", "0")
        Next
        For Each f As Boolean In New Boolean() {b.Font.Bold, b.Font.Italic, b.Font.Underline, b.Font.Strikeout}
            TmpStr = TmpStr & If(f, ",1", ",0")
        Next
        Return TmpStr
    End Function

    ' Fills SR1 to SR5 from shuru rows 1 to 5, from the columns their handlers save to. A null
    ' shows what the handler keeps for an empty box: the row number in SRnb, blank or unticked
    ' elsewhere; a null font leaves the button's own.
    Sub shuru()
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim rd As OleDb.OleDbDataReader = New OleDb.OleDbCommand("select * from shuru where Q0>=1 and Q0<=5", cn).ExecuteReader
        While rd.Read
            Dim i As String = "SR" & rd("Q0")
            CType(TabPage2.Controls(i), CheckBox).Checked = (rd("Q11").ToString = "0")
            TabPage2.Controls(i & "a").Text = rd("Q1").ToString
            TabPage2.Controls(i & "b").Text = If(IsDBNull(rd("Q9")), rd("Q0"), rd("Q9"))
            TabPage2.Controls(i & "c").Text = rd("Q8").ToString
            Form2.ShuruZiTi(TabPage2.Controls(i & "d"), rd("Q2").ToString)
            Form2.ShuruZiTi(TabPage2.Controls(i & "e"), rd("Q3").ToString)
            TabPage2.Controls(i & "f").Text = rd("Q4").ToString
            TabPage2.Controls(i & "g").Text = rd("Q5").ToString
            TabPage2.Controls(i & "h").Text = rd("Q6").ToString
            TabPage2.Controls(i & "i").Text = rd("Q7").ToString
            TabPage2.Controls(i & "j").Text = rd("Q12").ToString
        End While
        rd.Close()
        cn.Close()
        cn = Nothing
    End Sub

    ' The total of Q4 over the prizes with Q4 above 0, "0" when none.
    Function ZJS()
        Dim myDBConn As New OleDb.OleDbConnection
        myDBConn.ConnectionString = DB_CnStr()
        myDBConn.Open()
        Dim objReader As OleDb.OleDbDataReader = New OleDb.OleDbCommand("select sum(Q4) from jiangxiang where q4>0", myDBConn).ExecuteReader()
        Dim ZJSStr As String = "0"
        If objReader.Read AndAlso Not IsDBNull(objReader(0)) Then ZJSStr = objReader(0)
        objReader.Close()
        myDBConn.Close()
        myDBConn = Nothing
        Return ZJSStr
    End Function

    ' Saves the prize's place in the list to q2 and q8.
    Public Sub JiangXiangSX(ByVal id As Integer, ByVal SXid As Integer)
        Dim conn As New OleDb.OleDbConnection
        conn.ConnectionString = DB_CnStr()
        conn.Open()
        Dim cmd As New OleDb.OleDbCommand("update jiangxiang set [q2]=?,[q8]=? where [q0]=?", conn)
        cmd.Parameters.AddWithValue("@q2", SXid)
        cmd.Parameters.AddWithValue("@q8", SXid)
        cmd.Parameters.AddWithValue("@q0", id)
        cmd.ExecuteNonQuery()
        conn.Close()
        conn = Nothing
    End Sub

    ' One row of controls in Panel1 per prize, named "<kind>_<Q0>", under Panel2's headings: name,
    ' place, sound, count, rate, stock, picture, draws; then a delete button.
    Public Sub ShowJX()
        isFirstPostBack = False
        ShowJXGLbool = False
        Dim zongShu, xuHao As Integer
        zongShu = ZJS()
        Dim conn As New OleDb.OleDbConnection
        conn.ConnectionString = DB_CnStr()
        conn.Open()
        Dim reader As OleDb.OleDbDataReader = New OleDb.OleDbCommand("select * from jiangxiang order by Q8 asc,Q0 asc", conn).ExecuteReader
        While reader.Read = True
            xuHao += 1
            Dim id As String = reader("Q0")

            Dim txt1 As New TextBox
            txt1.Name = "JX1_" & id
            txt1.Text = reader("Q1").ToString
            txt1.SetBounds(15, 30 * xuHao, 120, 20)
            AddHandler txt1.TextChanged, AddressOf JX1_TextChanged
            AddHandler txt1.KeyUp, AddressOf JX1_KeyUp

            ' The place is renumbered 1..n in the Q8, Q0 order and saved back.
            Dim txt2 As New TextBox
            txt2.Name = "JX2_" & id
            txt2.Text = xuHao
            txt2.SetBounds(150, 30 * xuHao, 40, 20)
            JiangXiangSX(id, xuHao)
            AddHandler txt2.LostFocus, AddressOf JX2_LostFocus
            AddHandler txt2.GotFocus, AddressOf JX2_GotFocus

            Dim btn1 As New Button
            btn1.Name = "JX3_" & id
            btn1.Text = "声"
            btn1.SetBounds(205, 30 * xuHao, 25, 25)
            ToolTip1.SetToolTip(btn1, reader("Q3").ToString)
            AddHandler btn1.Click, AddressOf JX3_click

            Dim txt4 As New TextBox
            txt4.Name = "JX4_" & id
            txt4.Text = If(IsDBNull(reader("Q4")), 0, reader("Q4"))
            txt4.SetBounds(245, 30 * xuHao, 40, 20)
            AddHandler txt4.TextChanged, AddressOf JX4_TextChanged

            Dim txt5 As New TextBox
            txt5.Name = "JX5_" & id
            txt5.Text = If(IsDBNull(reader("Q5")), 0, reader("Q5"))
            txt5.SetBounds(355, 30 * xuHao, 40, 20)
            ' By probability the count is edited; otherwise the stock is, and the count follows it.
            If T16.Text = "按概率出奖" Then
                txt4.BackColor = Color.PaleTurquoise
            Else
                txt4.Enabled = False
                txt4.Text = txt5.Text
                txt5.BackColor = Color.PaleTurquoise
            End If
            AddHandler txt5.TextChanged, AddressOf JX5_TextChanged

            Dim txt6 As New TextBox
            txt6.Name = "JX6_" & id
            txt6.Enabled = False
            txt6.SetBounds(298, 30 * xuHao, 42, 20)
            txt6.Text = If(zongShu > 0, Math.Round(Val(txt4.Text) / zongShu * 100, 2) & "%", "0%")
            AddHandler txt6.TextChanged, AddressOf JX6_TextChanged

            Dim pic As New Panel
            pic.Name = "JX11_" & id
            pic.BackColor = Color.Transparent
            pic.BackgroundImageLayout = ImageLayout.Stretch
            pic.BorderStyle = BorderStyle.Fixed3D
            pic.SetBounds(455, 30 * xuHao, 25, 25)
            ' A copy, so the file is not held open; no picture or a missing file leaves it blank.
            Try
                Dim bmpj As Image = Image.FromFile(Application.StartupPath & "/" & reader("Q11"))
                pic.BackgroundImage = New Bitmap(bmpj)
                bmpj.Dispose()
            Catch ex As Exception
            End Try
            AddHandler pic.Click, AddressOf JX11_click

            Dim txt10 As New TextBox
            txt10.Name = "JX10_" & id
            txt10.Text = If(IsDBNull(reader("Q10")), "0", reader("Q10"))
            txt10.SetBounds(505, 30 * xuHao, 40, 20)
            AddHandler txt10.TextChanged, AddressOf JX10_TextChanged

            Dim btndel As New Button
            btndel.Name = "JXDel_" & id
            btndel.Text = "删"
            btndel.SetBounds(560, 30 * xuHao, 25, 25)
            AddHandler btndel.Click, AddressOf JXDel_click

            Panel1.Controls.AddRange(New Control() {txt1, txt2, btn1, txt4, txt5, txt6, txt10, pic, btndel})
        End While
        reader.Close()
        conn.Close()
        conn = Nothing
        KuaiJieJian()
        ShowJXGLbool = True
        isFirstPostBack = True
    End Sub

    ' Refreshes the counts, stocks, colours and rates of the rows ShowJX built.
    Public Sub ShowJXGL()
        If ShowJXGLbool = False Then Exit Sub
        Dim zongShu As Integer = ZJS()
        Dim conn As New OleDb.OleDbConnection
        conn.ConnectionString = DB_CnStr()
        conn.Open()
        Dim reader As OleDb.OleDbDataReader = New OleDb.OleDbCommand("select * from jiangxiang order by Q8 asc,Q0 asc", conn).ExecuteReader
        While reader.Read = True
            Dim JX4 As Control = Panel1.Controls.Item("JX4_" & reader("Q0"))
            Dim JX5 As Control = Panel1.Controls.Item("JX5_" & reader("Q0"))
            JX4.Text = reader("Q4").ToString
            JX5.Text = reader("Q5").ToString
            If T16.Text = "按概率出奖" Then
                JX4.BackColor = Color.PaleTurquoise
                JX5.BackColor = Color.White
                JX4.Enabled = True
            Else
                JX4.BackColor = Color.White
                JX4.Enabled = False
                If Val(reader("Q5").ToString) > 0 Then JX4.Text = JX5.Text
                JX5.BackColor = Color.PaleTurquoise
            End If
            Panel1.Controls.Item("JX6_" & reader("Q0")).Text = If(zongShu > 0, Math.Round(Val(JX4.Text) / zongShu * 100, 2) & "%", "0%")
        End While
        reader.Close()
        conn.Close()
        conn = Nothing
    End Sub

    ' Saves a prize's column from its row control, the prize's Q0 being the part of the name
    ' after "_".
    Sub JXSave(ByVal sender As Object, ByVal IdStr As String, ByVal NameStr As Object)
        Dim conn As New OleDb.OleDbConnection
        conn.ConnectionString = DB_CnStr()
        conn.Open()
        Dim cmd As New OleDb.OleDbCommand("update jiangxiang set [" & IdStr & "]=? where [q0]=?", conn)
        cmd.Parameters.AddWithValue("@v", NameStr)
        cmd.Parameters.AddWithValue("@q0", CInt(Split(sender.name, "_")(1)))
        cmd.ExecuteNonQuery()
        conn.Close()
        conn = Nothing
    End Sub

    Private Sub JX1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        JXSave(sender, "q1", CStr(sender.text))
    End Sub
    Private Sub JX1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F10 Then Panel3.Visible = True
    End Sub

    ' A changed place (empty, not a number or negative gives 1) is saved to q8 and the list
    ' rebuilt in the new order.
    Private Sub JX2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If isFirstPostBack = False Then Exit Sub
        If JX2Str <> sender.text Then
            If Not IsNumeric(sender.text) OrElse Math.Abs(CDbl(sender.text)) >= Integer.MaxValue OrElse sender.text < 0 Then sender.text = 1
            JXSave(sender, "q8", CInt(sender.text))
            Me.Panel1.Controls.Clear()
            Me.ShowJX()
        End If
    End Sub
    Private Sub JX2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        JX2Str = sender.text
    End Sub

    ' A sound under the program folder is kept relative to it; the chosen sound is saved and played.
    Private Sub JX3_click(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Wav　文件(*.wav)|*.wav"
        OpenFileDialog1.ShowDialog()
        Dim StartPath = Application.StartupPath
        Dim PathStr As String = OpenFileDialog1.FileName
        If Strings.Left(PathStr, Len(StartPath) + 1) = StartPath & IO.Path.DirectorySeparatorChar Then PathStr = Mid(PathStr, Len(StartPath) + 2)
        If PathStr <> "" Then
            JXSave(sender, "q3", PathStr)
            PlayFile(PathStr)
        End If
    End Sub

    ' The count: empty, not a number or negative gives 0; the rates are refreshed.
    Private Sub JX4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If isFirstPostBack = False Then Exit Sub
        If Not IsNumeric(sender.text) OrElse Math.Abs(CDbl(sender.text)) >= Integer.MaxValue OrElse sender.text < 0 Then sender.text = 0 Else sender.text = CInt(sender.text)
        JXSave(sender, "q4", CInt(sender.text))
        Me.ShowJXGL()
    End Sub

    ' The stock: empty or not a number gives 0. Unless by probability, the count follows it.
    Private Sub JX5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If isFirstPostBack = False Then Exit Sub
        If Not IsNumeric(sender.text) OrElse Math.Abs(CDbl(sender.text)) >= Integer.MaxValue Then sender.text = 0 Else sender.text = CInt(sender.text)
        Dim shuZhi As Integer = sender.text
        JXSave(sender, "q5", shuZhi)
        If T16.Text = "按概率出奖" Then Exit Sub
        Panel1.Controls.Item("JX4_" & Split(sender.name, "_")(1)).Text = If(shuZhi < 0, 0, shuZhi)
    End Sub

    Private Sub JX6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If isFirstPostBack Then JXSave(sender, "q6", CStr(sender.text))
    End Sub

    ' The number of draws: empty, not a number or negative gives 0.
    Private Sub JX10_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not IsNumeric(sender.text) OrElse Math.Abs(CDbl(sender.text)) >= Integer.MaxValue OrElse sender.text < 0 Then sender.text = 0 Else sender.text = CInt(sender.text)
        JXSave(sender, "q10", CStr(sender.text))
    End Sub

    ' The prize's picture: one under the program folder is kept relative to it, any other is
    ' shrunk into images/.
    Private Sub JX11_click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim PathStr As String = XuanTu()
            If PathStr = "" Then Exit Sub
            Dim bmp As Image = Image.FromFile(Application.StartupPath & "/" & PathStr)
            sender.BackgroundImage = New Bitmap(bmp)
            bmp.Dispose()
            JXSave(sender, "q11", PathStr)
        Catch ex As Exception
            MsgBox(ex.Message + vbNewLine + "请关闭抽奖界面后重试。" + vbNewLine + vbNewLine + LianXi)
        End Try
    End Sub

    Private Sub JXDel_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("是否确定要删除该奖项？", MsgBoxStyle.YesNo, "全能抽奖提示您") = MsgBoxResult.Yes Then
            Dim Conn As New OleDb.OleDbConnection
            Conn.ConnectionString = DB_CnStr()
            Conn.Open()
            Dim cmd As New OleDb.OleDbCommand("delete from jiangxiang where [q0]=?", Conn)
            cmd.Parameters.AddWithValue("@q0", CInt(Split(sender.name, "_")(1)))
            cmd.ExecuteNonQuery()
            Conn.Close()
            Conn = Nothing
            For xuHao As Integer = Me.Panel1.Controls.Count - 1 To 0 Step -1
                Me.Panel1.Controls(xuHao).Dispose()
            Next
            Me.Panel1.Controls.Clear()
            ShowJX()
        End If
    End Sub

    ' The prizes in ComboBox1 (a blank one first, Q0 0) for the shortcut panel Panel3.
    Sub KuaiJieJian()
        Dim OleCn As New OleDb.OleDbConnection
        OleCn.ConnectionString = DB_CnStr()
        OleCn.Open()
        Dim OleDS As New DataSet
        Dim OleDA As New OleDb.OleDbDataAdapter(New OleDb.OleDbCommand("select Q0,Q1 from jiangxiang order by Q0 asc", OleCn))
        OleDA.Fill(OleDS, "shuju")
        Dim OleDT As DataTable = OleDS.Tables(0)
        Dim OleDR As DataRow = OleDT.NewRow
        OleDR("Q0") = "0"
        OleDR("Q1") = ""
        OleDT.Rows.InsertAt(OleDR, 0)
        ComboBox1.DataSource = OleDT
        ComboBox1.DisplayMember = "Q1"
        ComboBox1.ValueMember = "Q0"
        OleCn.Close()
        OleCn = Nothing
        KuaiJieJianBoolean = True
        KuaiJieJianShow()
    End Sub

    ' Shows in ComboBox2 the shortcut key (Q7) of the prize chosen in ComboBox1.
    Sub KuaiJieJianShow()
        Dim OleCn As New OleDb.OleDbConnection
        OleCn.ConnectionString = DB_CnStr()
        OleCn.Open()
        Dim YSCm As New OleDb.OleDbCommand("select * from jiangxiang where Q0=?", OleCn)
        YSCm.Parameters.AddWithValue("@Q0", ComboBox1.SelectedValue)
        Dim YSRe As OleDb.OleDbDataReader = YSCm.ExecuteReader()
        If YSRe.Read() = True Then
            ComboBox2.Text = YSRe("Q7").ToString
        Else
            ComboBox2.Text = ""
        End If
        YSRe.Close()
        OleCn.Close()
        OleCn = Nothing
    End Sub
End Class
