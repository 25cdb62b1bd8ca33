' Keeps one settings form in sync with the database: each edited control writes its value at once
' into the qnbase row whose q0 is 1, and a reset button copies q4 into q5 for every row of
' jiangxiang before rebuilding Panel1. The file-picker buttons bring a chosen WAV or image under
' the startup folder and put a path relative to that folder into a text box. A file already inside
' the folder is referenced where it is, a WAV from elsewhere is copied into "sound", and an image
' from elsewhere is passed through GetMinPic and saved into "images". For T134 to T137, that text
' change fires the box's TextChanged handler, which does the database write. Each handler opens
' and closes its own OleDb connection from DB_CnStr, while OpenFileDialog1 and the field Pzz are
' reused by all the picker buttons.
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Security.Cryptography

Partial Public Class Forma2
    Inherits System.Windows.Forms.Form

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        ' FileName is cleared first so that a cancelled dialog leaves it empty. The result of
        ' ShowDialog is never checked, so the empty-path test below is what skips the rest.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Wav　文件(*.wav)|*.wav"
        OpenFileDialog1.ShowDialog()
        Dim NowFilepath As String
        Dim SelectFilepath As String
        NowFilepath = Application.StartupPath
        SelectFilepath = OpenFileDialog1.FileName
        Dim changDu As Integer
        If SelectFilepath <> "" Then
            ' Tests whether the file lies under the startup folder by comparing the first
            ' Len(StartupPath)+1 characters with the folder plus a separator. Including the
            ' separator stops a sibling folder such as "C:\App2\x.wav" from matching "C:\App".
            If Microsoft.VisualBasic.Left(SelectFilepath, Microsoft.VisualBasic.Len(NowFilepath) + 1) = NowFilepath & IO.Path.DirectorySeparatorChar Then
                changDu = Len(Replace(SelectFilepath, NowFilepath, ""))
                ' Example: StartupPath "C:\App" and selection "C:\App\sound\a.wav". Replace leaves
                ' "\sound\a.wav" (12 characters), and Right(…, 11) drops the leading separator to
                ' give "sound\a.wav".
                SelectFilepath = Microsoft.VisualBasic.Right(Replace(SelectFilepath, NowFilepath, ""), changDu - 1)
            Else
                ' A file from outside is copied into the sound folder with overwrite on, so
                ' picking a same-named file again replaces the earlier copy. That folder must
                ' already exist, and with no Try here an IO error leaves the handler unhandled.
                File.Copy(SelectFilepath, Application.StartupPath & "/sound/" & Path.GetFileName(OpenFileDialog1.FileName), True)
                ' The copied case is recorded with a forward slash, whereas the in-folder case
                ' keeps whatever separators the dialog returned.
                SelectFilepath = "sound/" & Path.GetFileName(OpenFileDialog1.FileName)
            End If
            T108.Text = SelectFilepath
            ' The relative path just shown in T108 is what gets played, so PlayFile receives a
            ' path relative to the startup folder.
            PlayFile(T108.Text)
        End If
    End Sub


    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        ' The panel's child controls are disposed, and Controls.Clear empties it.
        For xuHao As Integer = Panel1.Controls.Count - 1 To 0 Step -1
            ' Disposing a child removes it from Panel1.Controls, so the loop runs from the last
            ' index down; counting upward would skip every other control.
            Panel1.Controls(xuHao).Dispose()
        Next
        Panel1.Controls.Clear()
        ' The database reset is done before ShowJX is called, after the panel has been emptied.
        ReStar()
        ShowJX()
    End Sub
    ''' <summary>
    ''' The update has no WHERE clause, so every row of jiangxiang gets its q5 overwritten with its
    ''' own q4. The method is Public, so other code can trigger the same reset.
    ''' </summary>
    Public Sub ReStar()
        Dim objConnection As New OleDbConnection
        objConnection.ConnectionString = DB_CnStr()
        objConnection.Open()
        Dim objCommand As New OleDbCommand
        Dim strSQL As String
        strSQL = "update jiangxiang set [q5]=[q4]"
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        objConnection = Nothing
    End Sub

    Private Sub T127_CheckedChanged(sender As Object, e As EventArgs) Handles T127.CheckedChanged
        Dim tmp As String
        ' The stored flag is inverted: checked writes "0" and unchecked writes "1". Any code that
        ' reads q127 back must use the same mapping.
        If T127.Checked = True Then
            tmp = "0"
        Else
            tmp = "1"
        End If
        Dim objConnection As New OleDbConnection
        objConnection.ConnectionString = DB_CnStr()
        objConnection.Open()
        Dim objCommand As New OleDbCommand
        Dim strSQL As String
        ' The flag is written as quoted text into the settings row with q0 = 1 only.
        strSQL = "update qnbase set [q127]='" & tmp & "' where [q0]=1"
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        objConnection = Nothing
    End Sub

    ''' <summary>
    ''' Same inverted mapping as T127 ("0" when checked), stored in q128.
    ''' </summary>
    Private Sub T128_CheckedChanged(sender As Object, e As EventArgs) Handles T128.CheckedChanged
        Dim tmp As String
        If T128.Checked = True Then
            tmp = "0"
        Else
            tmp = "1"
        End If
        Dim objConnection As New OleDbConnection
        objConnection.ConnectionString = DB_CnStr()
        objConnection.Open()
        Dim objCommand As New OleDbCommand
        Dim strSQL As String
        strSQL = "update qnbase set [q128]='" & tmp & "' where [q0]=1"
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        objConnection = Nothing
    End Sub

    Private Sub T131_TextChanged(sender As Object, e As EventArgs) Handles T131.TextChanged
        Dim objConnection As New OleDbConnection
        objConnection.ConnectionString = DB_CnStr()
        objConnection.Open()
        Dim tmp As String
        tmp = T131.Text
        If IsDBNull(tmp) Then
            tmp = ""
        ElseIf Not IsNumeric(tmp) OrElse Math.Abs(CDbl(tmp)) >= Integer.MaxValue Then
            tmp = ""
        Else
            ' CInt rounds half to even, so "2.5" becomes 2 and "3.5" becomes 4. "1e3" passes
            ' IsNumeric and becomes 1000. A value outside the Integer range became
            ' empty above.
            tmp = CInt(tmp)
        End If
        ' Writing Text back inside TextChanged raises the event again whenever the text differs.
        ' For example, "12.0" becomes "12", the nested call sees "12", leaves it unchanged and
        ' stops. The nested call writes first while this call's connection is still open, and then
        ' this call writes the same value.
        T131.Text = tmp
        Dim objCommand As New OleDbCommand
        Dim strSQL As String
        ' The cleaned text, either empty or an integer string, is what reaches q131, quoted as
        ' text.
        strSQL = "update qnbase set [q131]='" & T131.Text & "' where [q0]=1"
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        objConnection = Nothing
    End Sub
    ''' <summary>
    ''' Applies the same cleaning and re-entry behaviour as T131, but stores the result in q132. A
    ''' value such as "007" comes back as "7".
    ''' </summary>
    Private Sub T132_TextChanged(sender As Object, e As EventArgs) Handles T132.TextChanged
        Dim objConnection As New OleDbConnection
        objConnection.ConnectionString = DB_CnStr()
        objConnection.Open()
        Dim tmp As String
        tmp = T132.Text
        If IsDBNull(tmp) Then
            tmp = ""
        ElseIf Not IsNumeric(tmp) OrElse Math.Abs(CDbl(tmp)) >= Integer.MaxValue Then
            tmp = ""
        Else
            tmp = CInt(tmp)
        End If
        T132.Text = tmp
        Dim objCommand As New OleDbCommand
        Dim strSQL As String
        strSQL = "update qnbase set [q132]='" & T132.Text & "' where [q0]=1"
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        objConnection = Nothing
    End Sub
    Private Sub T129_ValueChanged(sender As Object, e As EventArgs) Handles T129.ValueChanged
        ' A value of zero or less is forced to 1. That assignment raises ValueChanged again, so
        ' the nested call stores 1 first and this call then stores 1 again.
        If T129.Value <= 0 Then
            T129.Value = 1
        End If
        Dim objConnection As New OleDbConnection
        objConnection.ConnectionString = DB_CnStr()
        objConnection.Open()
        Dim objCommand As New OleDbCommand
        Dim strSQL As String
        ' The Decimal value is concatenated using current-culture formatting, so 3 is stored as
        ' '3' and a fractional value keeps its decimal separator.
        strSQL = "update qnbase set [q129]='" & T129.Value & "' where [q0]=1"
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        objConnection = Nothing
    End Sub

    ''' <summary>
    ''' Same clamp to a minimum of 1 and same re-entry behaviour as T129, stored in q130.
    ''' </summary>
    Private Sub T130_ValueChanged(sender As Object, e As EventArgs) Handles T130.ValueChanged
        If T130.Value <= 0 Then
            T130.Value = 1
        End If
        Dim objConnection As New OleDbConnection
        objConnection.ConnectionString = DB_CnStr()
        objConnection.Open()
        Dim objCommand As New OleDbCommand
        Dim strSQL As String
        strSQL = "update qnbase set [q130]='" & T130.Value & "' where [q0]=1"
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        objConnection = Nothing
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        ' The Try covers dialog, load, shrink and save, so any failure ends in the message box
        ' instead of escaping the handler.
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim NowFilepath As String
            Dim SelectFilepath As String
            NowFilepath = Application.StartupPath
            SelectFilepath = OpenFileDialog1.FileName
            Dim changDu As Integer
            If SelectFilepath <> "" Then
                ' Same startup-folder test and relative-path trimming as in Button13_Click.
                If Microsoft.VisualBasic.Left(SelectFilepath, Microsoft.VisualBasic.Len(NowFilepath) + 1) = NowFilepath & IO.Path.DirectorySeparatorChar Then
                    changDu = Len(Replace(SelectFilepath, NowFilepath, ""))
                    SelectFilepath = Microsoft.VisualBasic.Right(Replace(SelectFilepath, NowFilepath, ""), changDu - 1)
                Else
                    ' This is a folder prefix; the chosen file's own name is appended when saving.
                    SelectFilepath = Application.StartupPath & "/images/"
                    ' Image.FromFile keeps the source file open until the image is disposed, which
                    ' is why it is disposed only after the save.
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    ' Pzz is a form-level field reused by every image button. It holds GetMinPic's
                    ' result just long enough to save it under the original file name.
                    Pzz = GetMinPic(yuanTu)
                    Pzz.Save(SelectFilepath & Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    ' The field is reset to Nothing so it never keeps a reference to an already
                    ' disposed image.
                    Pzz = Nothing
                    SelectFilepath = "images/" & Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' Images already under the startup folder are referenced as they are, without
                ' going through GetMinPic.
                T9.Text = SelectFilepath
            End If
        Catch ex As Exception
            ' The user sees the exception text followed by a fixed hint and LianXi.
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same pick, shrink and copy flow as Button15, with the resulting relative path going to T10.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim NowFilepath As String
            Dim SelectFilepath As String
            NowFilepath = Application.StartupPath
            SelectFilepath = OpenFileDialog1.FileName
            Dim changDu As Integer
            If SelectFilepath <> "" Then
                If Microsoft.VisualBasic.Left(SelectFilepath, Microsoft.VisualBasic.Len(NowFilepath) + 1) = NowFilepath & IO.Path.DirectorySeparatorChar Then
                    changDu = Len(Replace(SelectFilepath, NowFilepath, ""))
                    SelectFilepath = Microsoft.VisualBasic.Right(Replace(SelectFilepath, NowFilepath, ""), changDu - 1)
                Else
                    SelectFilepath = Application.StartupPath & "/images/"
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    Pzz = GetMinPic(yuanTu)
                    Pzz.Save(SelectFilepath & Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    SelectFilepath = "images/" & Path.GetFileName(OpenFileDialog1.FileName)
                End If
                T10.Text = SelectFilepath
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same pick, shrink and copy flow as Button15, with the resulting relative path going to T11.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim NowFilepath As String
            Dim SelectFilepath As String
            NowFilepath = Application.StartupPath
            SelectFilepath = OpenFileDialog1.FileName
            Dim changDu As Integer
            If SelectFilepath <> "" Then
                If Microsoft.VisualBasic.Left(SelectFilepath, Microsoft.VisualBasic.Len(NowFilepath) + 1) = NowFilepath & IO.Path.DirectorySeparatorChar Then
                    changDu = Len(Replace(SelectFilepath, NowFilepath, ""))
                    SelectFilepath = Microsoft.VisualBasic.Right(Replace(SelectFilepath, NowFilepath, ""), changDu - 1)
                Else
                    SelectFilepath = Application.StartupPath & "/images/"
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    Pzz = GetMinPic(yuanTu)
                    Pzz.Save(SelectFilepath & Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    SelectFilepath = "images/" & Path.GetFileName(OpenFileDialog1.FileName)
                End If
                T11.Text = SelectFilepath
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same clamp to at least 1 and same double write on re-entry as T129, stored in q133.
    ''' </summary>
    Private Sub T133_ValueChanged(sender As Object, e As EventArgs) Handles T133.ValueChanged
        If T133.Value <= 0 Then
            T133.Value = 1
        End If
        Dim objConnection As New OleDbConnection
        objConnection.ConnectionString = DB_CnStr()
        objConnection.Open()
        Dim objCommand As New OleDbCommand
        Dim strSQL As String
        strSQL = "update qnbase set [q133]='" & T133.Value & "' where [q0]=1"
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        objConnection = Nothing
    End Sub

    Private Sub T134_TextChanged(sender As Object, e As EventArgs) Handles T134.TextChanged
        Dim objConnection As New OleDbConnection
        objConnection.ConnectionString = DB_CnStr()
        objConnection.Open()
        Dim objCommand As New OleDbCommand
        Dim strSQL As String
        strSQL = "update qnbase set [q134]=? where [q0]=1"
        objCommand = New OleDbCommand(strSQL, objConnection)
        ' AddWithValue infers the parameter type from the .NET String, so the text goes in exactly
        ' as typed, with no quoting in the SQL.
        objCommand.Parameters.AddWithValue("@q134", T134.Text)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        objConnection = Nothing
    End Sub
    ''' <summary>
    ''' Parameterised write of T135's text into q135, run on every change, including changes made by
    ''' Button18.
    ''' </summary>
    Private Sub T135_TextChanged(sender As Object, e As EventArgs) Handles T135.TextChanged
        Dim objConnection As New OleDbConnection
        objConnection.ConnectionString = DB_CnStr()
        objConnection.Open()
        Dim objCommand As New OleDbCommand
        Dim strSQL As String
        strSQL = "update qnbase set [q135]=? where [q0]=1"
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.Parameters.AddWithValue("@q135", T135.Text)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        objConnection = Nothing
    End Sub
    ''' <summary>
    ''' Parameterised write of T136's text into q136, run on every change, including changes made by
    ''' Button19.
    ''' </summary>
    Private Sub T136_TextChanged(sender As Object, e As EventArgs) Handles T136.TextChanged
        Dim objConnection As New OleDbConnection
        objConnection.ConnectionString = DB_CnStr()
        objConnection.Open()
        Dim objCommand As New OleDbCommand
        Dim strSQL As String
        strSQL = "update qnbase set [q136]=? where [q0]=1"
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.Parameters.AddWithValue("@q136", T136.Text)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        objConnection = Nothing
    End Sub
    ''' <summary>
    ''' Same image flow as Button15, but its target T134 has a TextChanged handler, so choosing a
    ''' file also stores the path in q134.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim NowFilepath As String
            Dim SelectFilepath As String
            NowFilepath = Application.StartupPath
            SelectFilepath = OpenFileDialog1.FileName
            Dim changDu As Integer
            If SelectFilepath <> "" Then
                If Microsoft.VisualBasic.Left(SelectFilepath, Microsoft.VisualBasic.Len(NowFilepath) + 1) = NowFilepath & IO.Path.DirectorySeparatorChar Then
                    changDu = Len(Replace(SelectFilepath, NowFilepath, ""))
                    SelectFilepath = Microsoft.VisualBasic.Right(Replace(SelectFilepath, NowFilepath, ""), changDu - 1)
                Else
                    SelectFilepath = Application.StartupPath & "/images/"
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    Pzz = GetMinPic(yuanTu)
                    Pzz.Save(SelectFilepath & Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    SelectFilepath = "images/" & Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' Setting Text fires T134_TextChanged, which saves the path; this handler itself
                ' never touches the database.
                T134.Text = SelectFilepath
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub
    ''' <summary>
    ''' Same image flow as Button15, targeting T135, whose handler then saves the path to q135.
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim NowFilepath As String
            Dim SelectFilepath As String
            NowFilepath = Application.StartupPath
            SelectFilepath = OpenFileDialog1.FileName
            Dim changDu As Integer
            If SelectFilepath <> "" Then
                If Microsoft.VisualBasic.Left(SelectFilepath, Microsoft.VisualBasic.Len(NowFilepath) + 1) = NowFilepath & IO.Path.DirectorySeparatorChar Then
                    changDu = Len(Replace(SelectFilepath, NowFilepath, ""))
                    SelectFilepath = Microsoft.VisualBasic.Right(Replace(SelectFilepath, NowFilepath, ""), changDu - 1)
                Else
                    SelectFilepath = Application.StartupPath & "/images/"
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    Pzz = GetMinPic(yuanTu)
                    Pzz.Save(SelectFilepath & Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    SelectFilepath = "images/" & Path.GetFileName(OpenFileDialog1.FileName)
                End If
                T135.Text = SelectFilepath
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub
    ''' <summary>
    ''' Same WAV flow as Button13, including the copy into the sound folder outside any Try,
    ''' targeting T136.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Wav　文件(*.wav)|*.wav"
        OpenFileDialog1.ShowDialog()
        Dim NowFilepath As String
        Dim SelectFilepath As String
        NowFilepath = Application.StartupPath
        SelectFilepath = OpenFileDialog1.FileName
        Dim changDu As Integer
        If SelectFilepath <> "" Then
            If Microsoft.VisualBasic.Left(SelectFilepath, Microsoft.VisualBasic.Len(NowFilepath) + 1) = NowFilepath & IO.Path.DirectorySeparatorChar Then
                changDu = Len(Replace(SelectFilepath, NowFilepath, ""))
                SelectFilepath = Microsoft.VisualBasic.Right(Replace(SelectFilepath, NowFilepath, ""), changDu - 1)
            Else
                File.Copy(SelectFilepath, Application.StartupPath & "/sound/" & Path.GetFileName(OpenFileDialog1.FileName), True)
                SelectFilepath = "sound/" & Path.GetFileName(OpenFileDialog1.FileName)
            End If
            T136.Text = SelectFilepath
            ' By the time PlayFile runs, T136_TextChanged has already written the path into q136.
            PlayFile(T136.Text)
        End If
    End Sub
    ''' <summary>
    ''' Parameterised write of T137's text into q137, triggered by typing or by Button21.
    ''' </summary>
    Private Sub T137_TextChanged(sender As Object, e As EventArgs) Handles T137.TextChanged
        Dim objConnection As New OleDbConnection
        objConnection.ConnectionString = DB_CnStr()
        objConnection.Open()
        Dim objCommand As New OleDbCommand
        Dim strSQL As String
        strSQL = "update qnbase set [q137]=? where [q0]=1"
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.Parameters.AddWithValue("@q137", T137.Text)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        objConnection = Nothing
    End Sub
    ''' <summary>
    ''' Same image flow as Button15, targeting T137, so the chosen path ends up in q137.
    ''' </summary>
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim NowFilepath As String
            Dim SelectFilepath As String
            NowFilepath = Application.StartupPath
            SelectFilepath = OpenFileDialog1.FileName
            Dim changDu As Integer
            If SelectFilepath <> "" Then
                If Microsoft.VisualBasic.Left(SelectFilepath, Microsoft.VisualBasic.Len(NowFilepath) + 1) = NowFilepath & IO.Path.DirectorySeparatorChar Then
                    changDu = Len(Replace(SelectFilepath, NowFilepath, ""))
                    SelectFilepath = Microsoft.VisualBasic.Right(Replace(SelectFilepath, NowFilepath, ""), changDu - 1)
                Else
                    SelectFilepath = Application.StartupPath & "/images/"
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    Pzz = GetMinPic(yuanTu)
                    Pzz.Save(SelectFilepath & Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    SelectFilepath = "images/" & Path.GetFileName(OpenFileDialog1.FileName)
                End If
                T137.Text = SelectFilepath
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub
    ''' <summary>
    ''' Same clamp to at least 1 and same double write on re-entry as T129, stored in q138.
    ''' </summary>
    Private Sub T138_ValueChanged(sender As Object, e As EventArgs) Handles T138.ValueChanged
        If T138.Value <= 0 Then
            T138.Value = 1
        End If
        Dim objConnection As New OleDbConnection
        objConnection.ConnectionString = DB_CnStr()
        objConnection.Open()
        Dim objCommand As New OleDbCommand
        Dim strSQL As String
        strSQL = "update qnbase set [q138]='" & T138.Value & "' where [q0]=1"
        objCommand = New OleDbCommand(strSQL, objConnection)
        objCommand.ExecuteNonQuery()
        objConnection.Close()
        objConnection = Nothing
    End Sub

End Class
