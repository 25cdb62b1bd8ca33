' Keeps one settings row of table qnbase in step with the controls on this part of Forma2. Each
' control's change event opens a fresh OleDb connection from DB_CnStr, writes one column between
' q62 and q86 in the row whose q0 is 1, and closes the connection. Numeric text boxes are
' rewritten to a whole number or emptied before saving. Check boxes store "0" when checked and "1"
' when cleared. T64 stores a comma-separated font record. The four image buttons never touch the
' database themselves: they put a path into T67, T75, T77 or T83, and those boxes' TextChanged
' handlers save it.
Imports System.Data.OleDb

Partial Public Class Forma2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every edit of T62, so each keystroke is normalised and written to q62. Assigning
    ''' T62.Text below raises this event again only when the text actually changes; the nested run
    ''' sees an already normalised value and stops there. For example, typing "1." passes IsNumeric,
    ''' CInt gives 1, and the box shows "1", so a decimal point cannot stay in the box; a lone "-"
    ''' is not numeric, so the box is emptied.
    ''' </summary>
    Private Sub T62_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T62.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        ' The connection is opened before any validation, so every keystroke costs one open, one
        ' update and one close.
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        Dim shuRuZhi As String = T62.Text

        '参数非空
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        Else
            '非数值型测试
            If Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                ' CInt rounds to the nearest integer, and halves go to the even neighbour: "3.7"
                ' gives 4, "2.5" gives 2. A number outside the Integer range became empty
                ' above.
                shuRuZhi = CInt(shuRuZhi)
            End If
        End If
        ' Written back before the update so the box and q62 show the same value, always either an
        ' integer string or "".
        T62.Text = shuRuZhi
        cmd = New OleDbCommand
        ' The value goes inside quotes, so q62 receives text, with "" for an empty box. Only the
        ' row with q0 = 1 is changed; if that row is absent, no rows are affected and no error
        ' follows.
        sqlStr = "update qnbase set [q62]='" & T62.Text & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        ' Nothing here catches a failure to open or execute, so such an exception propagates out
        ' of the event handler.
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' The check state is stored inverted: a checked box writes "0" and a cleared box writes "1"
    ''' into q63.
    ''' </summary>
    Private Sub T63_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T63.CheckedChanged
        Dim tf As String
        If T63.Checked Then
            tf = "0"
        Else
            tf = "1"
        End If
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cmd As OleDbCommand
        Dim sqlStr As String
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q63]='" & tf & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Opens FontDialog1 preset to T64's current font and colour, applies the choice to T64, and
    ''' saves it as one text record in q64.
    ''' </summary>
    Private Sub T64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T64.Click
        FontDialog1.Font = T64.Font
        FontDialog1.Color = T64.ForeColor
        ' The dialog result is not checked. On Cancel, the dialog keeps the font and colour copied
        ' from T64 above, so the same record is written again.
        FontDialog1.ShowDialog()


        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        T64.Font = FontDialog1.Font
        T64.ForeColor = FontDialog1.Color

        '强制更新字体颜色
        Dim ziTiJiLu As String = ColorTranslator.ToHtml(FontDialog1.Color)
        ' Font.ToString has the form "[Font: Name=Arial, Size=9, Units=3, GdiCharSet=1,
        ' GdiVerticalFont=False]". Mid drops the first and last characters, which are the
        ' brackets, and Split on "," yields the five key=value pieces.
        Dim shuXing() As Object = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
        Dim jianZhi() As Object
        Dim I As Object
        ' Each piece contributes only its text after "=", with True and False turned into 1 and 0.
        ' For the example above in Black, the record so far is "Black,Arial,9,3,1,0".
        For I = LBound(shuXing) To UBound(shuXing)
            jianZhi = Split(shuXing(I), "=")
            ziTiJiLu = ziTiJiLu & "," & Replace(Replace(jianZhi(1), "True", "1"), "False", "0")
        Next

        '强制更新字体颜色
        If FontDialog1.Font.Bold = True Then
            ziTiJiLu = ziTiJiLu & ",1"
        Else
            ziTiJiLu = ziTiJiLu & ",0"
        End If
        If FontDialog1.Font.Italic = True Then
            ziTiJiLu = ziTiJiLu & ",1"
        Else
            ziTiJiLu = ziTiJiLu & ",0"
        End If
        If FontDialog1.Font.Underline = True Then
            ziTiJiLu = ziTiJiLu & ",1"
        Else
            ziTiJiLu = ziTiJiLu & ",0"
        End If
        If FontDialog1.Font.Strikeout = True Then
            ziTiJiLu = ziTiJiLu & ",1"
        Else
            ziTiJiLu = ziTiJiLu & ",0"
        End If

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q64]=? where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        ' OleDb parameters are matched by position, so the single ? takes this one value and the
        ' name "@q64" plays no part in the match.
        cmd.Parameters.AddWithValue("@q64", ziTiJiLu)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same normalise-and-store steps as T62_TextChanged, applied to T65 and column q65.
    ''' </summary>
    Private Sub T65_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T65.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        Dim shuRuZhi As String = T65.Text

        '参数非空
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        Else
            '非数值型测试
            If Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
        End If
        T65.Text = shuRuZhi
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q65]='" & T65.Text & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same normalise-and-store steps as T62_TextChanged, applied to T66 and column q66.
    ''' </summary>
    Private Sub T66_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T66.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        Dim shuRuZhi As String = T66.Text

        '参数非空
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        Else
            '非数值型测试
            If Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
        End If
        T66.Text = shuRuZhi
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q66]='" & T66.Text & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T67's raw text on every change, with no numeric check. This includes the path that
    ''' Button5_Click places in the box.
    ''' </summary>
    Private Sub T67_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T67.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q67]=? where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.Parameters.AddWithValue("@q67", T67.Text)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Lets the user pick an image for T67. A file inside the application folder is kept as a path
    ''' relative to that folder. Any other file is passed to GetMinPic1, the result is saved into
    ''' the images folder under the application folder with the same file name, and
    ''' "images/&lt;name&gt;" is used instead.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            ' Cleared first, so a cancelled dialog leaves FileName empty and the If below skips
            ' all work.
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            Dim NowFilepath As String
            OpenFileDialog1.ShowDialog()
            NowFilepath = Application.StartupPath

            Dim SelectFilepath As String = OpenFileDialog1.FileName

            If Not SelectFilepath = "" Then
                ' The prefix test includes the separator, so "C:\App2\x.png" is not taken as
                ' inside "C:\App". For a file that is inside, such as "C:\App\images\a.png",
                ' Replace removes "C:\App" to leave "\images\a.png", and Right drops the leading
                ' separator to give "images\a.png".
                If Strings.Left(SelectFilepath, Len(NowFilepath) + 1) = NowFilepath & IO.Path.DirectorySeparatorChar Then
                    '相对路径
                    SelectFilepath = Strings.Right(Replace(SelectFilepath, NowFilepath, ""), Len(Replace(SelectFilepath, NowFilepath, "")) - 1)
                Else
                    '绝对路径
                    SelectFilepath = Application.StartupPath & "/images/"
                    '缩小图片
                    Dim yuanTu As System.Drawing.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                    ' Pzz holds the image returned by GetMinPic1 only for the rest of this branch;
                    ' it is disposed and cleared below in the same call.
                    Pzz = GetMinPic1(yuanTu)
                    ' The saved name comes only from the picked file, so two sources with the same
                    ' file name in different folders map to the same file in images.
                    Pzz.Save(SelectFilepath & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    ' Both images are released here, and Pzz is set to Nothing so no later code
                    ' reaches a disposed image through it.
                    Pzz.Dispose()
                    Pzz = Nothing
                    ' The stored value uses a forward slash and is relative to the application
                    ' folder rather than absolute.
                    SelectFilepath = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' Assigning the text raises T67_TextChanged, which writes this path to q67.
                T67.Text = SelectFilepath
            End If
        Catch ex As Exception
            ' Any failure while loading or saving the image lands here. The message shows the
            ' exception text, a fixed retry hint and LianXi, and T67 keeps its previous text.
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same normalise-and-store steps as T62_TextChanged, applied to T68 and column q68.
    ''' </summary>
    Private Sub T68_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T68.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        Dim shuRuZhi As String = T68.Text

        '参数非空
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        Else
            '非数值型测试
            If Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
        End If
        T68.Text = shuRuZhi
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q68]='" & T68.Text & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same normalise-and-store steps as T62_TextChanged, applied to T69 and column q69.
    ''' </summary>
    Private Sub T69_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T69.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        Dim shuRuZhi As String = T69.Text

        '参数非空
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        Else
            '非数值型测试
            If Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
        End If
        T69.Text = shuRuZhi
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q69]='" & T69.Text & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same normalise-and-store steps as T62_TextChanged, applied to T70 and column q70.
    ''' </summary>
    Private Sub T70_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T70.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        Dim shuRuZhi As String = T70.Text

        '参数非空
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        Else
            '非数值型测试
            If Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
        End If
        T70.Text = shuRuZhi
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q70]='" & T70.Text & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same normalise-and-store steps as T62_TextChanged, applied to T71 and column q71.
    ''' </summary>
    Private Sub T71_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T71.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        Dim shuRuZhi As String = T71.Text

        '参数非空
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        Else
            '非数值型测试
            If Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
        End If
        T71.Text = shuRuZhi
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q71]='" & T71.Text & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same inverted mapping as T63_CheckedChanged (checked gives "0"), written to q72.
    ''' </summary>
    Private Sub T72_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T72.CheckedChanged
        Dim tf As String
        If T72.Checked Then
            tf = "0"
        Else
            tf = "1"
        End If
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cmd As OleDbCommand
        Dim sqlStr As String
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q72]='" & tf & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same inverted mapping as T63_CheckedChanged, written to q73.
    ''' </summary>
    Private Sub T73_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T73.CheckedChanged
        Dim tf As String
        If T73.Checked Then
            tf = "0"
        Else
            tf = "1"
        End If
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cmd As OleDbCommand
        Dim sqlStr As String
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q73]='" & tf & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Besides storing the inverted flag in q74, this handler ties T38 and T39 to the box: checking
    ''' T74 disables both, and clearing it enables them again.
    ''' </summary>
    Private Sub T74_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T74.CheckedChanged
        Dim tf As String
        If T74.Checked Then
            tf = "0"
            T38.Enabled = False
            T39.Enabled = False
        Else
            tf = "1"
            T38.Enabled = True
            T39.Enabled = True
        End If
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cmd As OleDbCommand
        Dim sqlStr As String
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q74]='" & tf & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T75's raw text on every change, including the path set by Button8_Click.
    ''' </summary>
    Private Sub T75_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T75.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q75]=? where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.Parameters.AddWithValue("@q75", T75.Text)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Follows the same pick, relative-path and copy steps as Button5_Click, but uses GetMinPic and
    ''' fills T75, whose handler saves the result to q75.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            Dim NowFilepath As String
            OpenFileDialog1.ShowDialog()
            NowFilepath = Application.StartupPath

            Dim SelectFilepath As String = OpenFileDialog1.FileName

            If Not SelectFilepath = "" Then
                If Strings.Left(SelectFilepath, Len(NowFilepath) + 1) = NowFilepath & IO.Path.DirectorySeparatorChar Then
                    '相对路径
                    SelectFilepath = Strings.Right(Replace(SelectFilepath, NowFilepath, ""), Len(Replace(SelectFilepath, NowFilepath, "")) - 1)
                Else
                    '绝对路径
                    SelectFilepath = Application.StartupPath & "/images/"
                    '缩小图片
                    Dim yuanTu As System.Drawing.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                    ' This is the only image button that calls GetMinPic; Button5, Button6 and
                    ' Button7 call GetMinPic1.
                    Pzz = GetMinPic(yuanTu)
                    Pzz.Save(SelectFilepath & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    SelectFilepath = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' Assigning the text raises T75_TextChanged, which writes this path to q75.
                T75.Text = SelectFilepath
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same inverted mapping as T63_CheckedChanged, written to q76.
    ''' </summary>
    Private Sub T76_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T76.CheckedChanged
        Dim tf As String
        If T76.Checked Then
            tf = "0"
        Else
            tf = "1"
        End If
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cmd As OleDbCommand
        Dim sqlStr As String
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q76]='" & tf & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T77's raw text on every change, including the path set by Button7_Click.
    ''' </summary>
    Private Sub T77_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T77.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q77]=? where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.Parameters.AddWithValue("@q77", T77.Text)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same normalise-and-store steps as T62_TextChanged, applied to T78 and column q78.
    ''' </summary>
    Private Sub T78_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T78.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        Dim shuRuZhi As String = T78.Text

        '参数非空
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        Else
            '非数值型测试
            If Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
        End If
        T78.Text = shuRuZhi
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q78]='" & T78.Text & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same normalise-and-store steps as T62_TextChanged, applied to T79 and column q79.
    ''' </summary>
    Private Sub T79_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T79.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        Dim shuRuZhi As String = T79.Text

        '参数非空
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        Else
            '非数值型测试
            If Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
        End If
        T79.Text = shuRuZhi
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q79]='" & T79.Text & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same normalise-and-store steps as T62_TextChanged, applied to T80 and column q80.
    ''' </summary>
    Private Sub T80_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T80.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        Dim shuRuZhi As String = T80.Text

        '参数非空
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        Else
            '非数值型测试
            If Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
        End If
        T80.Text = shuRuZhi
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q80]='" & T80.Text & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same normalise-and-store steps as T62_TextChanged, applied to T81 and column q81.
    ''' </summary>
    Private Sub T81_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T81.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        Dim shuRuZhi As String = T81.Text

        '参数非空
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        Else
            '非数值型测试
            If Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
        End If
        T81.Text = shuRuZhi
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q81]='" & T81.Text & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same inverted mapping as T63_CheckedChanged, written to q82.
    ''' </summary>
    Private Sub T82_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T82.CheckedChanged
        Dim tf As String
        If T82.Checked Then
            tf = "0"
        Else
            tf = "1"
        End If
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cmd As OleDbCommand
        Dim sqlStr As String
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q82]='" & tf & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T83's raw text on every change, including the path set by Button6_Click.
    ''' </summary>
    Private Sub T83_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T83.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q83]=? where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.Parameters.AddWithValue("@q83", T83.Text)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Follows the same pick, relative-path and copy steps as Button5_Click, passing outside files
    ''' through GetMinPic1, but fills T77.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            Dim NowFilepath As String
            OpenFileDialog1.ShowDialog()
            NowFilepath = Application.StartupPath

            Dim SelectFilepath As String = OpenFileDialog1.FileName

            If Not SelectFilepath = "" Then
                If Strings.Left(SelectFilepath, Len(NowFilepath) + 1) = NowFilepath & IO.Path.DirectorySeparatorChar Then
                    '相对路径
                    SelectFilepath = Strings.Right(Replace(SelectFilepath, NowFilepath, ""), Len(Replace(SelectFilepath, NowFilepath, "")) - 1)
                Else
                    '绝对路径
                    SelectFilepath = Application.StartupPath & "/images/"
                    '缩小图片
                    Dim yuanTu As System.Drawing.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                    Pzz = GetMinPic1(yuanTu)
                    Pzz.Save(SelectFilepath & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    SelectFilepath = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' Assigning the text raises T77_TextChanged, which writes this path to q77.
                T77.Text = SelectFilepath
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same pick, relative-path and copy steps as Button5_Click, passing outside files
    ''' through GetMinPic1, but fills T83.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            Dim NowFilepath As String
            OpenFileDialog1.ShowDialog()
            NowFilepath = Application.StartupPath

            Dim SelectFilepath As String = OpenFileDialog1.FileName

            If Not SelectFilepath = "" Then
                If Strings.Left(SelectFilepath, Len(NowFilepath) + 1) = NowFilepath & IO.Path.DirectorySeparatorChar Then
                    '相对路径
                    SelectFilepath = Strings.Right(Replace(SelectFilepath, NowFilepath, ""), Len(Replace(SelectFilepath, NowFilepath, "")) - 1)
                Else
                    '绝对路径
                    SelectFilepath = Application.StartupPath & "/images/"
                    '缩小图片
                    Dim yuanTu As System.Drawing.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                    Pzz = GetMinPic1(yuanTu)
                    Pzz.Save(SelectFilepath & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    SelectFilepath = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' Assigning the text raises T83_TextChanged, which writes this path to q83.
                T83.Text = SelectFilepath
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same normalise-and-store steps as T62_TextChanged, applied to T84 and column q84.
    ''' </summary>
    Private Sub T84_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T84.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        Dim shuRuZhi As String = T84.Text

        '参数非空
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        Else
            '非数值型测试
            If Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
        End If
        T84.Text = shuRuZhi
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q84]='" & T84.Text & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same normalise-and-store steps as T62_TextChanged, applied to T85 and column q85.
    ''' </summary>
    Private Sub T85_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T85.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        Dim shuRuZhi As String = T85.Text

        '参数非空
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        Else
            '非数值型测试
            If Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
        End If
        T85.Text = shuRuZhi
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q85]='" & T85.Text & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same normalise-and-store steps as T62_TextChanged, applied to T86 and column q86.
    ''' </summary>
    Private Sub T86_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T86.TextChanged
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim cmd As OleDbCommand
        Dim sqlStr As String
        Dim shuRuZhi As String = T86.Text

        '参数非空
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        Else
            '非数值型测试
            If Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
        End If
        ' As in the other numeric handlers, this write-back raises the event once more only when
        ' normalising changed the text.
        T86.Text = shuRuZhi
        cmd = New OleDbCommand
        sqlStr = "update qnbase set [q86]='" & T86.Text & "' where [q0]=1"
        cmd = New OleDbCommand(sqlStr, cn)
        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

End Class
