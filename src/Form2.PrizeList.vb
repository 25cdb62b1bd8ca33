' Builds and maintains one row of editable controls in Panel1 for each record of the jiangxiang
' table, and writes edits back through OleDb. ShowJX reads the records sorted by Q8 then Q0 and
' creates the controls. Each control is named with a prefix plus the record's Q0, so the handlers
' can recover the record id by splitting the name on "_". ShowJX also stores each row's displayed
' position through JiangXiangSX. ShowJXGL refreshes the existing controls by those same names and
' does nothing until ShowJX has finished and set ShowJXGLbool to True. Each method opens and
' closes its own connection.
Imports System.Data.OleDb
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the same number into both Q2 and Q8 of the record whose Q0 equals id. ShowJX passes
    ''' the row's 1-based position, so the next sort on Q8 reproduces the order just shown. Both
    ''' values are integers concatenated into the SQL text.
    ''' </summary>
    Public Sub JiangXiangSX(ByVal id As Integer, ByVal SXid As Integer)
        Dim conn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim strSQL As String
        conn.ConnectionString = DB_CnStr()
        conn.Open()
        strSQL = "update jiangxiang set [q2]=" & SXid & ",[q8]=" & SXid & " where [q0]=" & id & ""
        cmd = New OleDbCommand(strSQL, conn)
        cmd.ExecuteNonQuery()
        conn.Close()
        conn = Nothing
    End Sub

    Public Sub ShowJX()
        ' Clearing ShowJXGLbool makes ShowJXGL exit immediately while the rows are being built.
        ' Both flags are set back to True only after the loop and the follow-up calls.
        isFirstPostBack = False
        ShowJXGLbool = False
        Dim zongShu, xuHao As Integer
        Dim conn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        ' The total is read once, before the loop, and serves as the denominator for every row's
        ' win rate.
        zongShu = ZJS()
        conn.ConnectionString = DB_CnStr()
        conn.Open()
        ' This is the same sort ShowJXGL uses, and it matches the Q8 order that JiangXiangSX
        ' writes back.
        cmd = New OleDbCommand("select * from jiangxiang order by Q8 asc,Q0 asc", conn)
        reader = cmd.ExecuteReader
        While reader.Read = True
            ' xuHao is the 1-based row number. Each row sits 30 pixels lower than the last, so row
            ' 3 is at y = 90.
            xuHao += 1

            Dim txt1 As New TextBox
            ' The part after "_" is Q0. JX10_TextChanged and JX11_click take the second piece of
            ' the split name and convert it with CInt to find the record to update.
            txt1.Name = "JX1_" & reader("Q0")
            If IsDBNull(reader("Q1")) Then
                txt1.Text = ""
            Else : txt1.Text = reader("Q1")
            End If
            txt1.Width = "120"
            txt1.Location = New System.Drawing.Point(70, 30 * xuHao)
            ' The handlers are attached after Text is filled, so loading the stored value does not
            ' raise JX1_TextChanged.
            AddHandler txt1.TextChanged, New System.EventHandler(AddressOf JX1_TextChanged)
            AddHandler txt1.KeyUp, New System.Windows.Forms.KeyEventHandler(AddressOf JX1_KeyUp)

            Dim txt2 As New TextBox
            txt2.Name = "JX2_" & reader("Q0")
            ' Both branches use xuHao, so the order is always renumbered 1..n from the Q8, Q0 sort.
            ' With Q8 values 2, 2, 7 you get 1, 2, 3, and ties keep Q0 order.
            If IsDBNull(reader("Q2")) Then
                txt2.Text = xuHao
            Else
                txt2.Text = xuHao
            End If
            '将奖项的顺序存回去
            JiangXiangSX(reader("Q0"), xuHao)
            txt2.Width = "40"
            txt2.Location = New System.Drawing.Point(15, 30 * xuHao)
            AddHandler txt2.LostFocus, New System.EventHandler(AddressOf JX2_LostFocus)
            AddHandler txt2.GotFocus, New System.EventHandler(AddressOf JX2_GotFocus)


            Dim btn1 As New Button
            btn1.Name = "JX3_" & reader("Q0") '声音
            btn1.Text = "声"
            btn1.Width = "25"
            btn1.Height = "25"
            ' ToString turns a null Q3 into an empty tooltip.
            ToolTip1.SetToolTip(btn1, reader("Q3").ToString)
            btn1.Location = New System.Drawing.Point(205, 30 * xuHao)
            AddHandler btn1.Click, New System.EventHandler(AddressOf JX3_click)

            Dim txt4 As New TextBox
            txt4.Name = "JX4_" & reader("Q0")
            If IsDBNull(reader("Q4")) Then
                txt4.Text = 0
            Else : txt4.Text = reader("Q4")
            End If
            txt4.Width = "40"
            txt4.Location = New System.Drawing.Point(245, 30 * xuHao)
            AddHandler txt4.TextChanged, New System.EventHandler(AddressOf JX4_TextChanged)

            Dim txt5 As New TextBox '库存
            txt5.Name = "JX5_" & reader("Q0")
            If IsDBNull(reader("Q5")) Then
                txt5.Text = 0
            Else : txt5.Text = reader("Q5")
            End If
            txt5.Width = "40"
            ' When T16 holds the tested text, txt4 stays editable and is highlighted. Otherwise
            ' txt4 is disabled, copies txt5, and txt5 is highlighted instead. JX4_TextChanged is
            ' already attached at that point, so the copy raises it.
            If T16.Text = "按概率出奖" Then
                txt4.BackColor = Color.PaleTurquoise
            Else
                txt4.Enabled = False
                txt4.Text = txt5.Text
                txt5.BackColor = Color.PaleTurquoise
            End If
            txt5.Location = New System.Drawing.Point(355, 30 * xuHao)
            AddHandler txt5.TextChanged, New System.EventHandler(AddressOf JX5_TextChanged)

            Dim txt6 As New TextBox '中奖率
            txt6.Name = "JX6_" & reader("Q0")
            ' Win rate is Q4 / zongShu * 100, rounded to 2 places. For example, 5 of zongShu = 40 gives
            ' "12.5%". With no total, as in ShowJXGL, it is "0%".
            txt6.Text = If(zongShu > 0, Math.Round(Val(txt4.Text) / zongShu * 100, 2) & "%", "0%")
            txt6.Enabled = False
            txt6.Width = "42"
            txt6.Location = New System.Drawing.Point(298, 30 * xuHao)
            AddHandler txt6.TextChanged, New System.EventHandler(AddressOf JX6_TextChanged)

            Dim pic As New Panel    '图片
            pic.Name = "JX11_" & reader("Q0")
            ' For a null or empty Q11, Image.FromFile("") throws. The empty Catch swallows that,
            ' and the panel is left without a background image.
            Try
                If IsDBNull(reader("Q11")) Then
                    pic.BackgroundImage = Image.FromFile("")
                ElseIf reader("Q11") = "" Then
                    pic.BackgroundImage = Image.FromFile("")
                Else
                    Dim bmpj As Image = Image.FromFile(Application.StartupPath & "/" & reader("Q11"))
                    ' Copying into a new Bitmap and disposing the loaded image releases the file,
                    ' which Image.FromFile keeps locked while the image lives.
                    Dim bmpp As New Bitmap(bmpj)
                    bmpj.Dispose()
                    pic.BackgroundImage = bmpp
                End If
            Catch ex As Exception
            End Try
            pic.BackColor = Color.Transparent
            pic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            pic.Width = 25
            pic.Height = 25
            pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

            pic.Location = New System.Drawing.Point(410, 30 * xuHao)
            AddHandler pic.Click, New System.EventHandler(AddressOf JX11_click)


            Dim txt10 As New TextBox   '抽奖数
            txt10.Name = "JX10_" & reader("Q0")
            If IsDBNull(reader("Q10")) Then
                txt10.Text = "0"
            Else : txt10.Text = reader("Q10")
            End If
            txt10.Width = "40"
            txt10.Location = New System.Drawing.Point(505, 30 * xuHao)
            AddHandler txt10.TextChanged, New System.EventHandler(AddressOf JX10_TextChanged)

            Dim btndel As New Button '删除
            btndel.Name = "JXDel_" & reader("Q0")
            btndel.Text = "删"
            btndel.Width = "25"
            btndel.Height = "25"
            btndel.Location = New System.Drawing.Point(450, 30 * xuHao)
            AddHandler btndel.Click, New System.EventHandler(AddressOf JXDel_click)

            Panel1.Controls.Add(txt1)
            Panel1.Controls.Add(txt2)
            Panel1.Controls.Add(btn1)
            Panel1.Controls.Add(txt4)
            Panel1.Controls.Add(txt5)
            Panel1.Controls.Add(txt6)
            Panel1.Controls.Add(txt10)
            Panel1.Controls.Add(pic)
            Panel1.Controls.Add(btndel)
        End While
        reader.Close()
        conn.Close()
        conn = Nothing
        ' Runs only after every row is in Panel1. The flags are restored afterwards, which lets
        ' ShowJXGL work again.
        KuaiJieJian()
        BuJiangShowJX()
        ShowJXGLbool = True
        isFirstPostBack = True
    End Sub

    ''' <summary>
    ''' Normalizes the count text before saving it to Q10. Non-numeric text, a magnitude of at least
    ''' Integer.MaxValue, or a negative value becomes 0. Anything else goes through CInt, which
    ''' rounds half to even. For example, "abc" and "-3" become 0, "2.5" becomes 2, and "7" stays 7.
    ''' </summary>
    Private Sub JX10_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim words() As Object
        words = Split(sender.name, "_")
        Dim conn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim strSQL As String
        conn.ConnectionString = DB_CnStr()
        conn.Open()
        If IsDBNull(sender.text) Then
            sender.text = 0
        ElseIf Not IsNumeric(sender.text) OrElse Math.Abs(CDbl(sender.text)) >= Integer.MaxValue Then
            sender.text = 0
        ElseIf sender.text < 0 Then
            sender.text = 0
        Else
            sender.text = CInt(sender.text)
        End If
        ' OleDb binds "?" markers by position and ignores the parameter names, so the AddWithValue
        ' calls must follow the order of the markers.
        strSQL = "update jiangxiang set [q10]=? where [q0]=?"
        cmd = New OleDbCommand(strSQL, conn)
        cmd.Parameters.AddWithValue("@q10", CStr(sender.text))
        cmd.Parameters.AddWithValue("@q0", CInt(words(1)))
        cmd.ExecuteNonQuery()
        conn.Close()
        conn = Nothing
    End Sub

    '显示奖项管理
    Public Sub ShowJXGL()
        ' Unlike ShowJX, this creates no controls. It finds each row's existing controls by prefix
        ' plus Q0 and rewrites their text, colour and enabled state.
        If ShowJXGLbool = False Then Exit Sub
        Dim zongShu As Integer
        Dim conn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        conn.ConnectionString = DB_CnStr()
        conn.Open()
        cmd = New OleDbCommand("select * from jiangxiang order by Q8 asc,Q0 asc", conn)
        reader = cmd.ExecuteReader
        While reader.Read = True
            Panel1.Controls.Item("JX4_" & reader("Q0")).text = reader("Q4").ToString '概率
            Panel1.Controls.Item("JX5_" & reader("Q0")).text = reader("Q5").ToString '库存
            If T16.Text = "按概率出奖" Then
                Panel1.Controls.Item("JX4_" & reader("Q0")).BackColor = Color.PaleTurquoise
                Panel1.Controls.Item("JX5_" & reader("Q0")).BackColor = Color.White
                Panel1.Controls.Item("JX4_" & reader("Q0")).Enabled = True
            Else
                Panel1.Controls.Item("JX4_" & reader("Q0")).BackColor = Color.White
                Panel1.Controls.Item("JX4_" & reader("Q0")).Enabled = False
                ' Outside the tested mode, JX4 copies JX5 only when Q5 is above 0. Otherwise it
                ' keeps Q4 from the line above, so Q4 = 3 with Q5 = 0 still shows 3.
                If Val(reader("Q5").ToString) > 0 Then Panel1.Controls.Item("JX4_" & reader("Q0")).Text = Panel1.Controls.Item("JX5_" & reader("Q0")).text
                Panel1.Controls.Item("JX5_" & reader("Q0")).BackColor = Color.PaleTurquoise
            End If
            ' The total is re-read for each row here, while ShowJX reads it once.
            zongShu = ZJS()
            If zongShu > 0 Then
                ' This uses the same rate formula as ShowJX, applied to JX4's current text.
                Panel1.Controls.Item("JX6_" & reader("Q0")).text = Math.Round(Val(Panel1.Controls.Item("JX4_" & reader("Q0")).Text) / zongShu * 100, 2) & "%"
            Else
                Panel1.Controls.Item("JX6_" & reader("Q0")).text = "0%"
            End If
        End While
        reader.Close()
        conn.Close()
        conn = Nothing

    End Sub

    ''' <summary>
    ''' Lets the user pick an image for a row, shows it on the clicked panel, and saves its path
    ''' relative to the startup folder in Q11. A cancelled dialog leaves FileName empty, and the
    ''' method exits before touching the database.
    ''' </summary>
    Private Sub JX11_click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim conn As New OleDbConnection
        Try
            Dim StartPath As String
            Dim PathStr As String
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            StartPath = Application.StartupPath
            PathStr = OpenFileDialog1.FileName
            If PathStr <> "" Then
                ' A file inside the startup folder is stored relative to it. For example, with
                ' StartupPath C:\app, the file C:\app\pics\a.png becomes pics\a.png once the
                ' prefix and the separator after it are removed.
                If Strings.Left(PathStr, Len(StartPath) + 1) = StartPath & IO.Path.DirectorySeparatorChar Then
                    PathStr = Strings.Right(Replace(PathStr, StartPath, ""), Len(Replace(PathStr, StartPath, "")) - 1)
                Else
                    ' A file outside the startup folder is shrunk with GetMinPic and saved into
                    ' the images folder under its own file name. The stored path then becomes
                    ' "images/" plus that name.
                    PathStr = Application.StartupPath & "/images/"
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    Pzz = GetMinPic(yuanTu)
                    Pzz.Save(PathStr & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    PathStr = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
            End If


            If IsDBNull(PathStr) Then Exit Sub
            If PathStr = "" Then Exit Sub
            ' The image is reloaded from the stored path and copied into a Bitmap, so the file is
            ' not kept locked.
            Dim bmp As Image = Image.FromFile(Application.StartupPath & "/" & PathStr)
            Dim bmpp As New Bitmap(bmp)
            bmp.Dispose()
            sender.BackgroundImage = bmpp
            Dim words() As Object
            words = Split(sender.name, "_")
            Dim cmd As OleDbCommand
            Dim strSQL As String
            conn.ConnectionString = DB_CnStr()
            conn.Open()

            strSQL = "update jiangxiang set [q11]=? where [q0]=?"
            cmd = New OleDbCommand(strSQL, conn)
            cmd.Parameters.AddWithValue("@q11", PathStr)
            ' This is the record id taken from the panel's name, in the same positional order as
            ' the markers.
            cmd.Parameters.AddWithValue("@q0", CInt(words(1)))
            cmd.ExecuteNonQuery()
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            ' Any failure in picking, copying, loading or saving ends up here: the connection is
            ' closed and the exception message is shown.
            conn.Close()
            MsgBox(ex.Message + vbNewLine + "请关闭抽奖界面后重试。" + vbNewLine + vbNewLine + LianXi)
        End Try
    End Sub

End Class
