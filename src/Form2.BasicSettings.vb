' Saves the settings on Form2 into an Access database, one value per control change. Each handler
' builds a connection from DB_CnStr, opens it, runs one UPDATE and closes it. Most handlers write
' a column of the qnbase row whose q0 is 1, and the SR handlers write the shuru rows 1 to 4.
' Numeric boxes are normalised first, and the cleaned value is written back into the box before it
' is stored. Apart from the button handlers, every handler does nothing while isFirstPostBack is
' False, so loading values into the controls in that state writes nothing to the database.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 获取总中奖数
    ''' </summary>
    Function ZJS()
        ' Returns the sum of Q4 over the jiangxiang rows whose Q4 is positive, as text. For
        ' example, rows with Q4 of 3, 0 and 5 give "8". SUM over no matching rows yields NULL,
        ' which the IsDBNull check turns into the default "0".
        Dim myDBConn As New OleDbConnection()
        myDBConn.ConnectionString = DB_CnStr()
        myDBConn.Open()
        Dim myDBCommand As New OleDbCommand("select sum(Q4) from jiangxiang where q4>0", myDBConn)
        Dim objReader As OleDbDataReader = myDBCommand.ExecuteReader()
        Dim ZJSStr As String = "0"
        If objReader.Read Then
            If Not IsDBNull(objReader(0)) Then ZJSStr = objReader(0)
        End If
        objReader.Close()
        myDBConn.Close()
        myDBConn = Nothing
        Return ZJSStr
    End Function

    ''' <summary>
    ''' Every handler in this class calls this to get its connection string. It uses the Jet 4.0 OLE
    ''' DB provider on db.mdb under images/sys in the application's startup folder.
    ''' </summary>
    Function DB_CnStr() As String
        '打开数据库
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "/images/sys/db.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function
    Private Sub T2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T2.SelectedIndexChanged
        If isFirstPostBack Then
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q2]=? where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.Parameters.AddWithValue("@q2", T2.Text)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stores T4 in qnbase.q4 as a whole number, or as an empty string when the text is not a
    ''' usable number.
    ''' </summary>
    Private Sub T4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4.TextChanged
        If isFirstPostBack Then
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim TmpStr As String = T4.Text
            If IsDBNull(TmpStr) Then
                TmpStr = ""
            Else
                ' CInt rounds halves to even, so "2.5" becomes 2 and "3.5" becomes 4. Non-numeric
                ' or empty text becomes empty, and so does text outside the Integer range, such as
                ' "3000000000".
                If Not IsNumeric(TmpStr) OrElse Math.Abs(CDbl(TmpStr)) >= Integer.MaxValue Then TmpStr = "" Else TmpStr = CInt(TmpStr)
            End If
            ' Putting the cleaned text back into the box can raise this handler once more, and
            ' that second run stores the same value again.
            T4.Text = TmpStr
            Dim MyDBCmd As OleDbCommand
            ' The value is written as a quoted string literal, so an empty box stores '' rather
            ' than NULL.
            Dim SQLStr As String = "update qnbase set [q4]='" & T4.Text & "' where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Does the same normalisation as the T4 handler and stores the result in qnbase.q5. For
    ''' example, "7.6" is shown and stored as "8", and "x" becomes "".
    ''' </summary>
    Private Sub T5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T5.TextChanged
        If isFirstPostBack Then
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim TmpStr As String = T5.Text
            If IsDBNull(TmpStr) Then
                TmpStr = ""
            Else
                If Not IsNumeric(TmpStr) OrElse Math.Abs(CDbl(TmpStr)) >= Integer.MaxValue Then TmpStr = "" Else TmpStr = CInt(TmpStr)
            End If
            T5.Text = TmpStr
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q5]='" & T5.Text & "' where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Does the same normalisation as the T4 handler and stores the result in qnbase.q6.
    ''' </summary>
    Private Sub T6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T6.TextChanged
        If isFirstPostBack Then
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim TmpStr As String = T6.Text
            If IsDBNull(TmpStr) Then
                TmpStr = ""
            Else
                If Not IsNumeric(TmpStr) OrElse Math.Abs(CDbl(TmpStr)) >= Integer.MaxValue Then TmpStr = "" Else TmpStr = CInt(TmpStr)
            End If
            T6.Text = TmpStr
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q6]='" & T6.Text & "' where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Does the same normalisation as the T4 handler and stores the result in qnbase.q7.
    ''' </summary>
    Private Sub T7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T7.TextChanged
        If isFirstPostBack Then
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim TmpStr As String = T7.Text
            If IsDBNull(TmpStr) Then
                TmpStr = ""
            Else
                If Not IsNumeric(TmpStr) OrElse Math.Abs(CDbl(TmpStr)) >= Integer.MaxValue Then TmpStr = "" Else TmpStr = CInt(TmpStr)
            End If
            T7.Text = TmpStr
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q7]='" & T7.Text & "' where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Does the same normalisation as the T4 handler and stores the result in qnbase.q12.
    ''' </summary>
    Private Sub T12_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T12.TextChanged
        If isFirstPostBack Then
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim TmpStr As String = T12.Text
            If IsDBNull(TmpStr) Then
                TmpStr = ""
            Else
                If Not IsNumeric(TmpStr) OrElse Math.Abs(CDbl(TmpStr)) >= Integer.MaxValue Then TmpStr = "" Else TmpStr = CInt(TmpStr)
            End If
            T12.Text = TmpStr
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q12]='" & T12.Text & "' where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stores an inverted flag in qnbase.q13: "0" when T13 is checked and "1" when it is not. It
    ''' also enables T42 and T43 only while T13 is unchecked.
    ''' </summary>
    Private Sub T13_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T13.CheckedChanged
        If isFirstPostBack Then
            Dim Tmp As String
            If T13.Checked = True Then
                Tmp = "0"
                T42.Enabled = False
                T43.Enabled = False
            Else
                Tmp = "1"
                T42.Enabled = True
                T43.Enabled = True
            End If
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q13]='" & Tmp & "' where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Adds a jiangxiang row filled with defaults: a name, a sound path, 9999 in Q8, the current
    ''' time in Q9, '0' in Q10 and an image path in q11. It then rebuilds Panel1. This runs on every
    ''' click, whatever the state of isFirstPostBack.
    ''' </summary>
    Private Sub JXAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JXAdd.Click
        Dim myDBConn As New OleDbConnection()
        '设置连接字符串
        myDBConn.ConnectionString = DB_CnStr()
        myDBConn.Open()
        Dim MyDBCmd As OleDbCommand
        Dim SQLStr As String = "insert into jiangxiang(Q1,Q3,Q8,Q9,Q10,q11) values('新奖项','sound\zhong.wav',9999,'" & Format(Now(), "yyyy-MM-dd HH:mm:ss") & "','0','images\sys\tww.png')"
        MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
        MyDBCmd.ExecuteNonQuery()
        myDBConn.Close()
        myDBConn = Nothing
        ' Disposing a control removes it from Panel1.Controls. Walking from the last index down to
        ' 0 therefore keeps every remaining index valid while the collection shrinks.
        For xuHao As Integer = Panel1.Controls.Count - 1 To 0 Step -1
            Panel1.Controls(xuHao).Dispose()
        Next
        Panel1.Controls.Clear()
        ' ShowJX is called only after the panel has been emptied, so it starts from a panel with
        ' no controls.
        Call ShowJX()
    End Sub

    ''' <summary>
    ''' Stores T14 as a non-negative whole number and falls back to 4. For example, "abc", "-3" and
    ''' "3000000000" all become 4, "2.5" becomes 2 and "6" stays 6. The box is updated to match.
    ''' </summary>
    Private Sub T14_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T14.TextChanged
        If isFirstPostBack Then
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim TmpInt As Integer
            If IsDBNull(T14.Text) Then
                TmpInt = 4
                T14.Text = 4
            Else
                If Not IsNumeric(T14.Text) OrElse Math.Abs(CDbl(T14.Text)) >= Integer.MaxValue Then
                    TmpInt = 4
                    T14.Text = 4
                Else
                    If CDbl(T14.Text) < 0.0 Then
                        TmpInt = 4
                        T14.Text = 4
                    Else
                        TmpInt = CInt(T14.Text)
                        T14.Text = CInt(T14.Text)
                    End If
                End If
            End If
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q14]='" & TmpInt & "' where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Clamps T15 to the range 1 to 200, with 70 used for text that is not numeric. For example,
    ''' "250" becomes 200, "0.4" becomes 1, "1.5" rounds to 2 and "abc" becomes 70. Because of the
    ''' clamp, CInt never sees a value outside the Integer range here.
    ''' </summary>
    Private Sub T15_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T15.TextChanged
        If isFirstPostBack Then
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim TmpInt As Integer
            If IsDBNull(T15.Text) Then
                TmpInt = 70
                T15.Text = 70
            Else
                If Not IsNumeric(T15.Text) Then
                    TmpInt = 70
                    T15.Text = 70
                Else
                    If CDbl(T15.Text) >= 200 Then
                        TmpInt = 200
                        T15.Text = 200
                    Else
                        If CDbl(T15.Text) <= 1 Then
                            TmpInt = 1
                            T15.Text = 1
                        Else
                            TmpInt = CInt(T15.Text)
                            T15.Text = CInt(T15.Text)
                        End If
                    End If
                End If
            End If
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q15]='" & TmpInt & "' where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stores the selected text of T16 in qnbase.q16 through a positional parameter. It calls
    ''' ShowJXGL only after the update has run and the connection is closed.
    ''' </summary>
    Private Sub T16_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T16.SelectedIndexChanged
        If isFirstPostBack Then
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q16]=? where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.Parameters.AddWithValue("@q16", T16.Text)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
            Call ShowJXGL()
        End If
    End Sub

    Private Sub B4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B4.Click
        ' A failure at any step ends the handler with a message and skips the steps after it. A
        ' failed copy therefore saves and plays nothing.
        Try
            ' Clearing FileName first means a cancelled dialog leaves an empty path, and then
            ' nothing is saved or played.
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "Wav　文件(*.wav)|*.wav"
            OpenFileDialog1.ShowDialog()
            Dim StartPath As String = Application.StartupPath
            Dim PathStr As String = OpenFileDialog1.FileName
            If PathStr <> "" Then
                ' A file inside the startup folder is stored relative to it. For example, with
                ' StartupPath C:\App, the file C:\App\sound\a.wav becomes "sound\a.wav". Any other
                ' file is first copied into the sound folder, replacing a file of the same name,
                ' and is stored as "sound/" plus the file name.
                If Strings.Left(PathStr, Len(StartPath) + 1) = StartPath & IO.Path.DirectorySeparatorChar Then
                    PathStr = Strings.Right(Replace(PathStr, StartPath, ""), Len(Replace(PathStr, StartPath, "")) - 1)
                Else
                    File.Copy(PathStr, Application.StartupPath & "/sound/" & Path.GetFileName(OpenFileDialog1.FileName), True)
                    PathStr = "sound/" & Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' The relative path goes to EditTextSub with the column name q17 and then to
                ' PlayFile as a preview.
                Call EditTextSub(PathStr, "q17", 1)
                Call PlayFile(PathStr)
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Plays a .wav file, or stops the current sound when the path is empty or does not end in
    ''' ".wav". The suffix check is case-sensitive, so "A.WAV" only stops playback. Errors from
    ''' loading or playing are ignored, so a missing or damaged file plays nothing and shows no
    ''' message.
    ''' </summary>
    Sub PlayFile(ByVal WavPath As String)
        If WavPath = "" Then
            SoundPlayer.Stop()
            Exit Sub
        End If
        If Strings.Right(WavPath, 4) <> ".wav" Then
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

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    End Sub
    Sub Zhuan()

    End Sub

    ''' <summary>
    ''' Lets the user choose B21's font and colour, applies them to B21 and saves them to qnbase.q21
    ''' as one comma-separated string. The dialog result is not checked, so Cancel applies and saves
    ''' the font and colour the dialog was seeded with.
    ''' </summary>
    Private Sub B21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B21.Click
        Dim myDBConn As New OleDbConnection()
        Try
            FontDialog1.Font = B21.Font
            FontDialog1.Color = B21.ForeColor
            FontDialog1.ShowDialog()

            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            '设置好字体
            B21.Font = FontDialog1.Font
            B21.ForeColor = FontDialog1.Color
            ' ToHtml is "Red" for a named colour and "#0A141E" for a colour without a name, so
            ' the colour adds no commas of its own to the list.
            Dim TmpStr As String = ColorTranslator.ToHtml(FontDialog1.Color)
            Dim v(), Tmpv()
            ' Font.ToString has the form "[Font: Name=…, Size=…, Units=…, GdiCharSet=…,
            ' GdiVerticalFont=…]". Mid removes the brackets, and the loop keeps the text after
            ' each "=". The saved order is therefore colour, name, size, unit, charset and
            ' vertical flag, with True/False written as 1/0, followed by bold, italic, underline
            ' and strikeout as 1/0. For example, a red bold Arial gives "Red,Arial,…,1,0,0,0".
            v = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",") '去掉括号
            Dim i
            For i = LBound(v) To UBound(v)
                Tmpv = Split(v(i), "=")
                TmpStr = TmpStr & "," & Replace(Replace(Tmpv(1), "True", "1"), "False", "0")
            Next
            If FontDialog1.Font.Bold = True Then
                TmpStr = TmpStr & ",1"
            Else
                TmpStr = TmpStr & ",0"
            End If
            If FontDialog1.Font.Italic = True Then
                TmpStr = TmpStr & ",1"
            Else
                TmpStr = TmpStr & ",0"
            End If
            If FontDialog1.Font.Underline = True Then
                TmpStr = TmpStr & ",1"
            Else
                TmpStr = TmpStr & ",0"
            End If
            If FontDialog1.Font.Strikeout = True Then
                TmpStr = TmpStr & ",1"
            Else
                TmpStr = TmpStr & ",0"
            End If
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q21]=? where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.Parameters.AddWithValue("@q21", TmpStr)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        Catch ex As Exception
            ' Close does not raise an error on a connection that never opened, so a failure in the
            ' dialog steps still reaches the message.
            myDBConn.Close()
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the text of T20 unchanged in qnbase.q20 through a positional parameter, with no
    ''' numeric check.
    ''' </summary>
    Private Sub T20_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T20.TextChanged
        If isFirstPostBack Then
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q20]=? where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.Parameters.AddWithValue("@q20", T20.Text)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Does the same normalisation as the T4 handler and stores the result in qnbase.q23.
    ''' </summary>
    Private Sub T23_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T23.TextChanged
        If isFirstPostBack Then
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim TmpStr As String = T23.Text
            If IsDBNull(TmpStr) Then
                TmpStr = ""
            Else
                If Not IsNumeric(TmpStr) OrElse Math.Abs(CDbl(TmpStr)) >= Integer.MaxValue Then TmpStr = "" Else TmpStr = CInt(TmpStr)
            End If
            T23.Text = TmpStr
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q23]='" & T23.Text & "' where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Does the same normalisation as the T4 handler and stores the result in qnbase.q24.
    ''' </summary>
    Private Sub T24_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T24.TextChanged
        If isFirstPostBack Then
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim TmpStr As String = T24.Text
            If IsDBNull(TmpStr) Then
                TmpStr = ""
            Else
                If Not IsNumeric(TmpStr) OrElse Math.Abs(CDbl(TmpStr)) >= Integer.MaxValue Then TmpStr = "" Else TmpStr = CInt(TmpStr)
            End If
            T24.Text = TmpStr
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q24]='" & T24.Text & "' where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stores the text of T25 unchanged in qnbase.q25 through a positional parameter.
    ''' </summary>
    Private Sub T25_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T25.TextChanged
        If isFirstPostBack Then
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q25]=? where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.Parameters.AddWithValue("@q25", T25.Text)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the B21 handler but for B26, and saves the same comma-separated font
    ''' format into qnbase.q26.
    ''' </summary>
    Private Sub B26_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B26.Click
        Dim myDBConn As New OleDbConnection()
        Try
            FontDialog1.Font = B26.Font
            FontDialog1.Color = B26.ForeColor
            FontDialog1.ShowDialog()

            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            '设置好字体
            B26.Font = FontDialog1.Font
            B26.ForeColor = FontDialog1.Color
            Dim TmpStr As String = ColorTranslator.ToHtml(FontDialog1.Color)
            Dim v(), Tmpv()
            v = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",") '去掉括号
            Dim i
            For i = LBound(v) To UBound(v)
                Tmpv = Split(v(i), "=")
                TmpStr = TmpStr & "," & Replace(Replace(Tmpv(1), "True", "1"), "False", "0")
            Next
            If FontDialog1.Font.Bold = True Then
                TmpStr = TmpStr & ",1"
            Else
                TmpStr = TmpStr & ",0"
            End If
            If FontDialog1.Font.Italic = True Then
                TmpStr = TmpStr & ",1"
            Else
                TmpStr = TmpStr & ",0"
            End If
            If FontDialog1.Font.Underline = True Then
                TmpStr = TmpStr & ",1"
            Else
                TmpStr = TmpStr & ",0"
            End If
            If FontDialog1.Font.Strikeout = True Then
                TmpStr = TmpStr & ",1"
            Else
                TmpStr = TmpStr & ",0"
            End If
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q26]=? where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.Parameters.AddWithValue("@q26", TmpStr)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        Catch ex As Exception
            myDBConn.Close()
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same normalisation as the T4 handler and stores the result in qnbase.q28.
    ''' </summary>
    Private Sub T28_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T28.TextChanged
        If isFirstPostBack Then
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim TmpStr As String = T28.Text
            If IsDBNull(TmpStr) Then
                TmpStr = ""
            Else
                If Not IsNumeric(TmpStr) OrElse Math.Abs(CDbl(TmpStr)) >= Integer.MaxValue Then TmpStr = "" Else TmpStr = CInt(TmpStr)
            End If
            T28.Text = TmpStr
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q28]='" & T28.Text & "' where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Does the same normalisation as the T4 handler and stores the result in qnbase.q29.
    ''' </summary>
    Private Sub T29_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T29.TextChanged
        If isFirstPostBack Then
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim TmpStr As String = T29.Text
            If IsDBNull(TmpStr) Then
                TmpStr = ""
            Else
                If Not IsNumeric(TmpStr) OrElse Math.Abs(CDbl(TmpStr)) >= Integer.MaxValue Then TmpStr = "" Else TmpStr = CInt(TmpStr)
            End If
            T29.Text = TmpStr
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q29]='" & T29.Text & "' where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stores an inverted flag in qnbase.q22: "0" when T22 is checked and "1" when it is not.
    ''' </summary>
    Private Sub T22_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T22.CheckedChanged
        If isFirstPostBack Then
            Dim Tmp As String
            If T22.Checked = True Then
                Tmp = "0"
            Else
                Tmp = "1"
            End If
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q22]='" & Tmp & "' where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stores an inverted flag in qnbase.q27: "0" when T27 is checked and "1" when it is not.
    ''' </summary>
    Private Sub T27_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T27.CheckedChanged
        If isFirstPostBack Then
            Dim Tmp As String
            If T27.Checked = True Then
                Tmp = "0"
            Else
                Tmp = "1"
            End If
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update qnbase set [q27]='" & Tmp & "' where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Each SR checkbox writes the q11 column of the shuru row whose q0 matches its number, so SR1
    ''' writes row 1 through to SR4 writing row 4. A checked box stores "0" and an unchecked box
    ''' stores "1".
    ''' </summary>
    Private Sub SR1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR1.CheckedChanged
        If isFirstPostBack Then
            Dim Tmp As String
            If SR1.Checked = True Then
                Tmp = "0"
            Else
                Tmp = "1"
            End If
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update shuru set [q11]='" & Tmp & "' where [q0]=1"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Writes the same inverted flag as SR1, but for shuru row 2.
    ''' </summary>
    Private Sub SR2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR2.CheckedChanged
        If isFirstPostBack Then
            Dim Tmp As String
            If SR2.Checked = True Then
                Tmp = "0"
            Else
                Tmp = "1"
            End If
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update shuru set [q11]='" & Tmp & "' where [q0]=2"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Writes the same inverted flag as SR1, but for shuru row 3.
    ''' </summary>
    Private Sub SR3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR3.CheckedChanged
        If isFirstPostBack Then
            Dim Tmp As String
            If SR3.Checked = True Then
                Tmp = "0"
            Else
                Tmp = "1"
            End If
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update shuru set [q11]='" & Tmp & "' where [q0]=3"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Writes the same inverted flag as SR1, but for shuru row 4.
    ''' </summary>
    Private Sub SR4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR4.CheckedChanged
        If isFirstPostBack Then
            Dim Tmp As String
            If SR4.Checked = True Then
                Tmp = "0"
            Else
                Tmp = "1"
            End If
            Dim myDBConn As New OleDbConnection()
            '设置连接字符串
            myDBConn.ConnectionString = DB_CnStr()
            myDBConn.Open()
            Dim MyDBCmd As OleDbCommand
            Dim SQLStr As String = "update shuru set [q11]='" & Tmp & "' where [q0]=4"
            MyDBCmd = New OleDbCommand(SQLStr, myDBConn)
            MyDBCmd.ExecuteNonQuery()
            myDBConn.Close()
            myDBConn = Nothing
        End If
    End Sub
End Class
