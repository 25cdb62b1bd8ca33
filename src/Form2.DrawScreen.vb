' Saves the draw screen's display settings from Form2's controls into the database as the user
' changes them, and lets the user pick background, watermark and sound files. Each settings
' handler opens its own OleDb connection, updates one column of the qnbase row whose q0 is 1, and
' closes it again, so every change is stored at once and nothing is batched. Check boxes store "0"
' or "1", text boxes store a whole number as text or an empty string, and the two drop-down lists
' store their text through a parameter. Most settings handlers do nothing unless isFirstPostBack
' is true, while T133_ValueChanged and the button handlers don't check it. The file pickers turn
' the chosen path into one relative to the startup folder, copying or shrinking the file into it
' when needed, and hand that path to EditTextSub.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When isFirstPostBack is false the change is ignored, so the box can be set from code without
    ''' a database write; when it is true, a checked box stores "0" and an unchecked one stores "1"
    ''' in q93.
    ''' </summary>
    Private Sub T93_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T93.CheckedChanged
        If isFirstPostBack Then
            '显示计时
            Dim tf As String
            If T93.Checked = True Then tf = "0" Else tf = "1"
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            Dim cm As New OleDbCommand
            ' tf can only be "0" or "1", so the SQL text built here has just two forms; if no row
            ' has q0 = 1 the update changes nothing and raises no error.
            Dim dSQL As String = "update qnbase set [q93]='" & tf & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Runs on every change to the text, so typing "12" writes "1" and then "12", each over a new
    ''' connection.
    ''' </summary>
    Private Sub T95_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T95.TextChanged
        If isFirstPostBack Then

            '背景清空
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()

            Dim t95a As String = T95.Text
            If IsDBNull(t95a) Then
                t95a = ""
            Else
                ' The range check runs before CInt, so CInt never sees a value it would overflow
                ' on: "3000000000", "2147483647" and "-2147483648" all fail it and become "". An
                ' empty box fails IsNumeric and is stored as an empty string.
                If IsNumeric(t95a) = False OrElse Math.Abs(CDbl(t95a)) >= Integer.MaxValue Then
                    t95a = ""
                Else
                    ' CInt rounds to the nearest integer, with halves going to the even number:
                    ' "3.7" becomes 4, "2.5" becomes 2 and "3.5" becomes 4. Text that is not
                    ' numeric, or a number outside the Int32 range, ends up stored as an empty
                    ' string.
                    t95a = CInt(t95a)
                End If
            End If
            ' Writing the cleaned text back raises TextChanged again. On that nested pass the text
            ' is already a whole number, so it stores the same value and the assignment leaves the
            ' text unchanged, which raises no further event. Typing "3.7" therefore writes "4"
            ' twice and leaves "4" in the box.
            T95.Text = t95a

            Dim cm As New OleDbCommand
            ' T95.Text is read back after cleaning, so the quoted literal holds only digits with
            ' an optional minus sign, or nothing.
            Dim dSQL As String = "update qnbase set [q95]='" & T95.Text & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing

        End If
    End Sub
    ''' <summary>
    ''' Same whole-number rule and double write as T95_TextChanged, stored in q96.
    ''' </summary>
    Private Sub T96_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T96.TextChanged
        If isFirstPostBack Then

            '多背景的间隙
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()

            Dim t96a As String = T96.Text
            If IsDBNull(t96a) Then
                t96a = ""
            Else
                If IsNumeric(t96a) = False OrElse Math.Abs(CDbl(t96a)) >= Integer.MaxValue Then
                    t96a = ""
                Else
                    t96a = CInt(t96a)
                End If
            End If
            T96.Text = t96a

            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q96]='" & T96.Text & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same "0" when checked, "1" when unchecked convention as T93, stored in q97.
    ''' </summary>
    Private Sub T97_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T97.CheckedChanged
        '   再中奖自动播放已中奖者
        If isFirstPostBack Then
            Dim tf As String
            If T97.Checked = True Then tf = "0" Else tf = "1"
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q97]='" & tf & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same whole-number rule as T95_TextChanged, stored in q99.
    ''' </summary>
    Private Sub T99_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T99.TextChanged
        If isFirstPostBack Then
            '屏蔽按钮大小
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()

            Dim t99a As String = T99.Text
            If IsDBNull(t99a) Then
                t99a = ""
            Else
                If IsNumeric(t99a) = False OrElse Math.Abs(CDbl(t99a)) >= Integer.MaxValue Then
                    t99a = ""
                Else
                    t99a = CInt(t99a)
                End If
            End If
            T99.Text = t99a

            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q99]='" & T99.Text & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same whole-number rule, stored in q100.
    ''' </summary>
    Private Sub T100_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T100.TextChanged
        '屏蔽按钮之间的间隙.
        If isFirstPostBack Then
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()

            Dim t100a As String = T100.Text
            If IsDBNull(t100a) Then
                t100a = ""
            Else
                If IsNumeric(t100a) = False OrElse Math.Abs(CDbl(t100a)) >= Integer.MaxValue Then
                    t100a = ""
                Else
                    t100a = CInt(t100a)
                End If
            End If
            T100.Text = t100a

            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q100]='" & T100.Text & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same whole-number rule, stored in q101.
    ''' </summary>
    Private Sub T101_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T101.TextChanged
        If isFirstPostBack Then
            '消耗数字
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()

            Dim t101a As String = T101.Text
            If IsDBNull(t101a) Then
                t101a = ""
            Else
                If IsNumeric(t101a) = False OrElse Math.Abs(CDbl(t101a)) >= Integer.MaxValue Then
                    t101a = ""
                Else
                    t101a = CInt(t101a)
                End If
            End If
            T101.Text = t101a

            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q101]='" & T101.Text & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same whole-number rule, stored in q102.
    ''' </summary>
    Private Sub T102_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T102.TextChanged
        '积累数字
        If isFirstPostBack Then
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()

            Dim t102a As String = T102.Text
            If IsDBNull(t102a) Then
                t102a = ""
            Else
                If IsNumeric(t102a) = False OrElse Math.Abs(CDbl(t102a)) >= Integer.MaxValue Then
                    t102a = ""
                Else
                    t102a = CInt(t102a)
                End If
            End If
            T102.Text = t102a

            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q102]='" & T102.Text & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing

        End If
    End Sub
    ''' <summary>
    ''' Unlike the text boxes, the list's text is not cleaned and goes in as a parameter, so it is
    ''' stored exactly as shown, quotes included.
    ''' </summary>
    Private Sub T98_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T98.SelectedIndexChanged
        If isFirstPostBack Then
            '发光滤镜
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q98]=? where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            ' OleDb binds ? placeholders by position, not by name, so "@q98" is only a label and
            ' the order of the AddWithValue calls is what matters.
            cm.Parameters.AddWithValue("@q98", T98.Text)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same parameterised write as T98, storing T103's text in q103.
    ''' </summary>
    Private Sub T103_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T103.SelectedIndexChanged
        If isFirstPostBack Then
            '紫外光
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q103]=? where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.Parameters.AddWithValue("@q103", T103.Text)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing

        End If
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ComboBox1.SelectedIndexChanged
        ' KuaiJieJianShow runs only while KuaiJieJianBoolean is true; otherwise a new selection
        ' just changes ComboBox1, whose SelectedValue Button10 later uses as the row key.
        If KuaiJieJianBoolean = True Then
            KuaiJieJianShow()
        End If
    End Sub

    '修改奖品颜色
    Private Sub Panel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel5.Click
        ' Hides Panel3 without saving anything, because only Button10 writes the colour, and then
        ' moves focus back to the form.
        Panel3.Visible = False
        Me.Focus()
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Behaves like clicking Panel5: the panel closes and the choice is dropped.
        Panel3.Visible = False
        Me.Focus()
    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New OleDbCommand
        ' ComboBox1.SelectedValue is joined into the SQL unquoted as the q0 key, so it has to read
        ' as a number. With nothing selected the text ends at "[q0]=", and the resulting exception
        ' is not caught in this handler.
        Dim dSQL As String = "update jiangxiang set [q7]=? where [q0]=" & ComboBox1.SelectedValue & ""
        cm = New OleDbCommand(dSQL, cn)
        ' The colour text from ComboBox2 goes in as a parameter and updates q7 only in the
        ' jiangxiang row picked above; this handler writes whether or not isFirstPostBack is set.
        cm.Parameters.AddWithValue("@q7", ComboBox2.Text)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
        ' The panel is hidden only after the update succeeds; if any earlier step throws, it stays
        ' open.
        Panel3.Visible = False
    End Sub

    ''' <summary>
    ''' Same "0" when checked convention, stored in q104.
    ''' </summary>
    Private Sub T104_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T104.CheckedChanged
        '抽奖时播放音乐 
        If isFirstPostBack Then
            Dim tf As String
            If T104.Checked = True Then tf = "0" Else tf = "1"
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q104]='" & tf & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same "0" when checked convention, stored in q105.
    ''' </summary>
    Private Sub T105_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T105.CheckedChanged
        '全屏播放器 
        If isFirstPostBack Then
            Dim tf As String
            If T105.Checked = True Then tf = "0" Else tf = "1"
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q105]='" & tf & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same "0" when checked convention, stored in q106.
    ''' </summary>
    Private Sub T106_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T106.CheckedChanged
        '显示特效文字 
        If isFirstPostBack Then
            Dim tf As String
            If T106.Checked = True Then tf = "0" Else tf = "1"
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q106]='" & tf & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    Private Sub T107a_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T107a.CheckedChanged
        '显示简洁文字
        If isFirstPostBack Then
            Dim tf As String
            ' The mapping is flipped here: checked stores "1" and unchecked stores "0" in q107,
            ' unlike the other check boxes in this class.
            If T107a.Checked = True Then tf = "1" Else tf = "0"
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q107]='" & tf & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same "0" when checked convention, stored in q121.
    ''' </summary>
    Private Sub T121_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T121.CheckedChanged
        '进入动画 
        If isFirstPostBack Then
            Dim tf As String
            If T121.Checked = True Then tf = "0" Else tf = "1"
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q121]='" & tf & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    '背景图
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Picks a background image, makes sure a copy sits under the startup folder, saves its
        ' relative path as q122 and shows a thumbnail on the button. Any failure before the
        ' preview ends in the message below.
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            ' Cancelling leaves FileName as the empty string set above, so the If below skips all
            ' the work.
            OpenFileDialog1.ShowDialog()
            If Not OpenFileDialog1.FileName = "" Then
                Dim di As String
                Dim xiaoTu As Image
                Dim result As String
                ' Removing the startup path and then testing characters 2 to 7 checks whether the
                ' file already lies in the images folder. With StartupPath "C:\App" and file
                ' "C:\App\images\bg.jpg", Replace gives "\images\bg.jpg", and Mid(…, 2, 6) is
                ' "images".
                If Mid(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                    ' Drops the leading separator, so the example becomes "images\bg.jpg" and the
                    ' file is used where it is, without copying.
                    result = Strings.Right(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), Len(Replace(OpenFileDialog1.FileName, Application.StartupPath, "")) - 1)
                Else
                    ' A file from any other place is shrunk with GetMinPic1 and saved in the
                    ' images folder under its own file name, replacing any file already there with
                    ' that name.
                    di = Application.StartupPath & "/images/"
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    xiaoTu = GetMinPic1(yuanTu)
                    xiaoTu.Save(di & Path.GetFileName(OpenFileDialog1.FileName))
                    ' Both images are disposed because Image.FromFile keeps the source file open
                    ' until its image is disposed.
                    yuanTu.Dispose()
                    xiaoTu.Dispose()
                    xiaoTu = Nothing
                    result = "images/" & Path.GetFileName(OpenFileDialog1.FileName)
                End If

                ' EditTextSub gets the relative path, not the full one, together with the column
                ' name q122.
                EditTextSub(result, "q122", 1)
                Try
                    Dim im As Image
                    Dim im1 As Image = Image.FromFile(Application.StartupPath & "/" & result)
                    ' The preview is scaled to the button size less two pixels each way, so a 100
                    ' by 40 button gets a 98 by 38 image. The loaded file is disposed at once so
                    ' it is not held open, and any preview error is ignored, which leaves the
                    ' saved setting in place.
                    im = New Bitmap(im1, Button12.Width - 2, Button12.Height - 2)
                    im1.Dispose()
                    Button12.Image = im
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            ' The message adds a hint to close the draw screen and retry, followed by the LianXi
            ' text.
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub
    ''' <summary>
    ''' Same whole-number rule as T95_TextChanged, stored in q123.
    ''' </summary>
    Private Sub T123_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T123.TextChanged
        '翻页间隔
        If isFirstPostBack Then
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()

            Dim t123a As String = T123.Text
            If IsDBNull(t123a) Then
                t123a = ""
            Else
                If IsNumeric(t123a) = False OrElse Math.Abs(CDbl(t123a)) >= Integer.MaxValue Then
                    t123a = ""
                Else
                    t123a = CInt(t123a)
                End If
            End If
            T123.Text = t123a

            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q123]='" & T123.Text & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same whole-number rule, stored in q124.
    ''' </summary>
    Private Sub T124_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T124.TextChanged
        '背景层数
        If isFirstPostBack Then
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()

            Dim t124a As String = T124.Text
            If IsDBNull(t124a) Then
                t124a = ""
            Else
                If IsNumeric(t124a) = False OrElse Math.Abs(CDbl(t124a)) >= Integer.MaxValue Then
                    t124a = ""
                Else
                    t124a = CInt(t124a)
                End If
            End If
            T124.Text = t124a

            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q124]='" & T124.Text & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same whole-number rule, stored in q125.
    ''' </summary>
    Private Sub T125_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T125.TextChanged
        '背景图前灯泡间隔
        If isFirstPostBack Then
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()

            Dim t125a As String = T125.Text
            If IsDBNull(t125a) Then
                t125a = ""
            Else
                If IsNumeric(t125a) = False OrElse Math.Abs(CDbl(t125a)) >= Integer.MaxValue Then
                    t125a = ""
                Else
                    t125a = CInt(t125a)
                End If
            End If
            T125.Text = t125a

            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q125]='" & T125.Text & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same whole-number rule, stored in q126, with one extra case below.
    ''' </summary>
    Private Sub T126_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T126.TextChanged
        '背景图前灯泡数
        If isFirstPostBack Then
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()

            Dim t126a As String = T126.Text
            If IsDBNull(t126a) Then
                t126a = ""
            Else
                ' The single letter "c" is kept as typed instead of being cleared, so q126 holds
                ' either a whole number, "c" or an empty string.
                If t126a = "c" Then
                    t126a = "c"
                Else
                    If IsNumeric(t126a) = False OrElse Math.Abs(CDbl(t126a)) >= Integer.MaxValue Then
                        t126a = ""
                    Else
                        t126a = CInt(t126a)
                    End If
                End If
            End If
            T126.Text = t126a

            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q126]='" & T126.Text & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Picks a wav file, makes sure it lies under the startup folder, saves its relative path as
    ''' q108 and plays it.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        '设置背景音乐
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "Wav　文件(*.wav)|*.wav"
            OpenFileDialog1.ShowDialog()
            Dim AppPath As String = Application.StartupPath
            Dim LuJin As String = OpenFileDialog1.FileName
            If LuJin = "" Then Exit Sub
            ' Adding the separator to AppPath makes the prefix test exact. With AppPath "C:\App",
            ' "C:\App\sound\a.wav" matches and becomes "sound\a.wav", while "C:\App2\a.wav" fails
            ' because its seventh character is "2".
            If Strings.Left(LuJin, Len(AppPath) + 1) = AppPath & IO.Path.DirectorySeparatorChar Then
                LuJin = Strings.Right(Replace(LuJin, AppPath, ""), Len(Replace(LuJin, AppPath, "")) - 1)
            Else
                ' Files from elsewhere are copied into the sound folder, overwriting a file of the
                ' same name. Any failure in this handler, such as a missing sound folder, ends in
                ' a message and saves nothing.
                File.Copy(LuJin, Application.StartupPath & "/sound/" & Path.GetFileName(OpenFileDialog1.FileName), True)
                LuJin = "sound/" & Path.GetFileName(OpenFileDialog1.FileName)
            End If
            ' The path is saved through EditTextSub with column q108 before PlayFile is given the
            ' same relative path.
            EditTextSub(LuJin, "q108", 1)
            PlayFile(LuJin)
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the panel's controls, runs ReStar and then ShowJX.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' The loop runs backwards because disposing a control removes it from Panel1.Controls, and
        ' a forward loop would then skip every other control.
        For xuHao As Integer = Panel1.Controls.Count - 1 To 0 Step -1
            Panel1.Controls(xuHao).Dispose()
        Next
        Panel1.Controls.Clear()
        ' ReStar runs before ShowJX, so ShowJX reads q5 after it has been reset.
        ReStar()
        ShowJX()
    End Sub
    ''' <summary>
    ''' Copies each jiangxiang row's q4 into its q5. It is Public and uses no form controls, so it
    ''' can be called from outside this form.
    ''' </summary>
    Public Sub ReStar()
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New OleDbCommand
        ' There is no WHERE clause, so every row of jiangxiang is updated.
        Dim dSQL As String = "update jiangxiang set [q5]=[q4]"
        cm = New OleDbCommand(dSQL, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' Same "0" when checked convention, stored in q127.
    ''' </summary>
    Private Sub T127_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T127.CheckedChanged
        '背景图前灯光
        If isFirstPostBack Then
            Dim tf As String
            If T127.Checked = True Then tf = "0" Else tf = "1"
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q127]='" & tf & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same "0" when checked convention, stored in q128.
    ''' </summary>
    Private Sub T128_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T128.CheckedChanged
        '底栏彩条
        If isFirstPostBack Then
            Dim tf As String
            If T128.Checked = True Then tf = "0" Else tf = "1"
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q128]='" & tf & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    '水印
    Private Sub T131_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T131.TextChanged
        '上间距 (L131)
        If isFirstPostBack Then
            ' Same whole-number rule as T95_TextChanged, stored in q131.
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()

            Dim t131a As String = T131.Text
            If IsDBNull(t131a) Then
                t131a = ""
            Else
                If IsNumeric(t131a) = False OrElse Math.Abs(CDbl(t131a)) >= Integer.MaxValue Then
                    t131a = ""
                Else
                    t131a = CInt(t131a)
                End If
            End If
            T131.Text = t131a

            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q131]='" & T131.Text & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same whole-number rule, stored in q132.
    ''' </summary>
    Private Sub T132_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T132.TextChanged
        '左间距 (L132)
        If isFirstPostBack Then
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()

            Dim t132a As String = T132.Text
            If IsDBNull(t132a) Then
                t132a = ""
            Else
                If IsNumeric(t132a) = False OrElse Math.Abs(CDbl(t132a)) >= Integer.MaxValue Then
                    t132a = ""
                Else
                    t132a = CInt(t132a)
                End If
            End If
            T132.Text = t132a

            Dim cm As New OleDbCommand
            Dim dSQL As String = "update qnbase set [q132]='" & T132.Text & "' where [q0]=1"
            cm = New OleDbCommand(dSQL, cn)
            cm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Raises any value of 0 or below to 1 and then writes it to q133. This handler does not check
    ''' isFirstPostBack, so it also writes when the value is set from code.
    ''' </summary>
    Private Sub T133_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T133.ValueChanged
        '水印X方向等级
        If T133.Value <= 0 Then
            ' Setting Value here raises ValueChanged again. The nested call writes "1", and when
            ' it returns this call writes "1" a second time.
            T133.Value = 1
        End If

        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New OleDbCommand
        ' The value is turned into text for the quoted literal, so 3 is stored as "3".
        Dim dSQL As String = "update qnbase set [q133]='" & T133.Value & "' where [q0]=1"
        cm = New OleDbCommand(dSQL, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' Picks a watermark image, saves its relative path as q134 and shows a thumbnail on the
    ''' button.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        '水印图
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim AppPath As String = Application.StartupPath
            Dim LuJin As String = OpenFileDialog1.FileName
            If LuJin = "" Then Exit Sub
            ' Unlike Button12, any file anywhere under the startup folder is kept in place and
            ' only its path is made relative. Files from outside are shrunk and copied into the
            ' images folder.
            If Strings.Left(LuJin, Len(AppPath) + 1) = AppPath & IO.Path.DirectorySeparatorChar Then
                LuJin = Strings.Right(Replace(LuJin, AppPath, ""), Len(Replace(LuJin, AppPath, "")) - 1)
            Else
                Dim di As String = Application.StartupPath & "/images/"
                ' Pzz only holds the shrunk copy; it and the loaded picture are disposed once it is saved.
                Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                Pzz = GetMinPic1(yuanTu)
                Pzz.Save(di & Path.GetFileName(OpenFileDialog1.FileName))
                yuanTu.Dispose()
                Pzz.Dispose()
                Pzz = Nothing
                LuJin = "images/" & Path.GetFileName(OpenFileDialog1.FileName)
            End If
            ' The relative path goes to EditTextSub together with the column name q134.
            EditTextSub(LuJin, "q134", 1)

            Try
                Dim im As Image
                Dim im1 As Image = Image.FromFile(Application.StartupPath & "/" & LuJin)
                ' The thumbnail is built as in Button12: button size less two pixels, with the
                ' file released at once and any error ignored.
                im = New Bitmap(im1, Button17.Width - 2, Button17.Height - 2)
                im1.Dispose()
                Button17.Image = im
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ' The same close-and-retry message as the other file pickers, with LianXi appended.
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub


End Class
