' Handlers on Forma2 that save each setting to the database as soon as the user edits it, with no
' separate save step. Each text handler opens a new OleDb connection from DB_CnStr and, for
' numeric boxes, rounds the text to a whole number or blanks it. It writes that text back into the
' box and updates one column of one row with a positional parameter. The SR boxes fill columns q7
' (the i boxes) and q12 (the j boxes) of rows 1 to 5 of shuru, and the T boxes fill the
' same-numbered column of row 1 of qnbase. Check boxes store "0" when checked and "1" when not.
' Three buttons turn a picked image into a relative path in T49, T52 or T58, and those boxes' own
' TextChanged handlers then store it.
Imports System.Security.Permissions
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Data.Odbc
Imports system.Data.oledb
Imports System.Management
Partial Public Class Forma2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the SR1i box as column q7 of row 1 in shuru on every keystroke, after forcing the
    ''' text to a whole number or to empty.
    ''' </summary>
    Private Sub SR1i_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR1i.TextChanged
        ' The connection is opened before the text is checked, so it stays open while the
        ' write-back below may run this handler a second time.
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = SR1i.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            ' Whole numbers only. Text that IsNumeric rejects, or that lies beyond the Integer
            ' range, becomes empty. Numeric text is rounded by CInt with ties going to even, so
            ' "3.7" becomes "4", "2.5" becomes "2" and " 12 " becomes "12".
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        ' If the cleaned text differs from what was typed, this assignment raises TextChanged
        ' again. The nested run sees text that is already clean, stores it, and then this run
        ' stores the same value.
        SR1i.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        ' OleDb placeholders are positional, so the single "?" binds to the one parameter added
        ' below whatever name it has. The row is chosen by the constant in the where clause.
        Dim mystr As String = "update shuru set [q7]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        ' The box's string is passed, not an Integer, so a rejected entry goes to q7 as an empty
        ' string rather than as a null.
        myinsert.Parameters.AddWithValue("?", SR1i.Text)
        myinsert.ExecuteNonQuery()
        ' The connection is opened and closed once per change, so no connection is shared between
        ' handlers or kept between keystrokes.
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Same steps as SR1i, aimed at row 2 of shuru, column q7.
    ''' </summary>
    Private Sub SR2i_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR2i.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = SR2i.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            ' Boundary example: "2147483646" passes and is kept, while "2147483647" fails the >=
            ' test and becomes empty, as does "-2147483647". An empty or all-blank box fails
            ' IsNumeric and stays empty.
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                ' The tie rule also holds for negative values: "-7.5" becomes "-8" and "0.5"
                ' becomes "0".
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        SR2i.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        ' Only the row number in the where clause tells the five SRni handlers apart.
        Dim mystr As String = "update shuru set [q7]=? where [q0]=2"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", SR2i.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Same steps for row 3 of shuru, column q7.
    ''' </summary>
    Private Sub SR3i_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR3i.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = SR3i.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                ' Text such as "1e3" passes IsNumeric, converts to 1000 and is written back as
                ' "1000".
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        SR3i.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        ' Row 3 of the q7 column.
        Dim mystr As String = "update shuru set [q7]=? where [q0]=3"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", SR3i.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Same steps for row 4 of shuru, column q7.
    ''' </summary>
    Private Sub SR4i_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR4i.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = SR4i.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        SR4i.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        ' Row 4 of the q7 column.
        Dim mystr As String = "update shuru set [q7]=? where [q0]=4"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", SR4i.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Same steps for row 5 of shuru, column q7. With this one the five i boxes cover rows 1 to 5
    ''' of that column.
    ''' </summary>
    Private Sub SR5i_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR5i.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = SR5i.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        SR5i.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        ' Row 5 of the q7 column.
        Dim mystr As String = "update shuru set [q7]=? where [q0]=5"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", SR5i.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' The j boxes follow the i boxes exactly but write column q12. This one updates row 1.
    ''' </summary>
    Private Sub SR1j_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR1j.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = SR1j.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                ' Example: typing "12.5" gives "12" under the tie-to-even rule, and the box then
                ' shows "12".
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        SR1j.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        ' Column q12 of row 1 in shuru.
        Dim mystr As String = "update shuru set [q12]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", SR1j.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores SR2j as column q12 of row 2, using the same whole-number rule.
    ''' </summary>
    Private Sub SR2j_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR2j.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = SR2j.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        SR2j.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        ' Column q12 of row 2.
        Dim mystr As String = "update shuru set [q12]=? where [q0]=2"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", SR2j.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores SR3j as column q12 of row 3, using the same whole-number rule.
    ''' </summary>
    Private Sub SR3j_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR3j.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = SR3j.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        SR3j.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        ' Column q12 of row 3.
        Dim mystr As String = "update shuru set [q12]=? where [q0]=3"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", SR3j.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores SR4j as column q12 of row 4, using the same whole-number rule.
    ''' </summary>
    Private Sub SR4j_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR4j.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = SR4j.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        SR4j.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        ' Column q12 of row 4.
        Dim mystr As String = "update shuru set [q12]=? where [q0]=4"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", SR4j.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores SR5j as column q12 of row 5, using the same whole-number rule.
    ''' </summary>
    Private Sub SR5j_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR5j.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = SR5j.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        SR5j.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        ' Column q12 of row 5, the last of the ten shuru cells these handlers cover.
        Dim mystr As String = "update shuru set [q12]=? where [q0]=5"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", SR5j.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Saves the T45 check box to q45 of row 1 in qnbase with inverted meaning: checked stores "0"
    ''' and unchecked stores "1".
    ''' </summary>
    Private Sub T45_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T45.CheckedChanged
        Dim tf As String
        ' The stored value depends only on the state after the change, so toggling twice returns
        ' q45 to its earlier value.
        If T45.Checked Then
            tf = "0"
        Else
            tf = "1"
        End If
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim myinsert As OleDb.OleDbCommand
        ' tf is only ever "0" or "1" from the branch above, and it goes into q45 as quoted text.
        Dim mystr As String = "update qnbase set [q45]='" & tf & "'" & " where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Saves T46 to q46 with the same inverted flag, and enables or disables the T47 and T48 boxes
    ''' to match.
    ''' </summary>
    Private Sub T46_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T46.CheckedChanged
        Dim tf As String
        If T46.Checked Then
            tf = "0"
            ' Disabling T47 and T48 only locks the boxes. Their text and their stored q47 and q48
            ' values stay as they were.
            T47.Enabled = False
            T48.Enabled = False
        Else
            tf = "1"
            T47.Enabled = True
            T48.Enabled = True
        End If
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim myinsert As OleDb.OleDbCommand
        ' Built by concatenation like q45. The value can only be "0" or "1" from the branch above.
        Dim mystr As String = "update qnbase set [q46]='" & tf & "'" & " where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T47 as whole-number text in q47 of row 1 in qnbase. Its input is blocked while T46 is
    ''' checked.
    ''' </summary>
    Private Sub T47_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T47.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = T47.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        ' A changed value raises this handler again before the update below runs, as with the SR
        ' boxes.
        T47.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        Dim mystr As String = "update qnbase set [q47]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", T47.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T48 as whole-number text in q48 of row 1. Like T47, it can only be edited while T46
    ''' is unchecked.
    ''' </summary>
    Private Sub T48_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T48.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = T48.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        ' The cleaned text, not the typed text, is what the parameter below receives.
        T48.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        Dim mystr As String = "update qnbase set [q48]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", T48.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T49 in q49 without any numeric check. The box holds an image path, usually set by
    ''' Button2.
    ''' </summary>
    Private Sub T49_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T49.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim myinsert As OleDb.OleDbCommand
        Dim mystr As String = "update qnbase set [q49]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        ' Any text, including an empty box, is passed through as typed.
        myinsert.Parameters.AddWithValue("?", T49.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Lets the user pick an image and turns it into a path relative to the startup folder, which
    ''' ends up in T49 and so in q49.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' FileName is cleared first, so a cancelled dialog leaves it empty and the If below
            ' skips everything.
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim AppPath As String = Application.StartupPath
            Dim LuJin As String = OpenFileDialog1.FileName
            If LuJin <> "" Then
                ' The separator is part of the prefix test. For a startup folder of C:\App, a file
                ' in C:\AppOld does not match and falls into the copy branch.
                If Strings.Left(LuJin, Len(AppPath) + 1) = AppPath & IO.Path.DirectorySeparatorChar Then
                    ' Example: with startup folder C:\App and pick C:\App\images\a.png, Replace
                    ' gives "\images\a.png" (13 characters). Right keeps 12 of them, so the result
                    ' is "images\a.png".
                    LuJin = Strings.Right(Replace(LuJin, AppPath, ""), Len(Replace(LuJin, AppPath, "")) - 1)
                Else
                    ' Images picked from outside the startup folder are copied into its images
                    ' subfolder. The save fails if that folder does not exist, and the Catch below
                    ' then reports the error.
                    LuJin = Application.StartupPath & "/images/"
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    ' Pzz is a form-level field. It holds the image returned by GetMinPic only
                    ' long enough to save and dispose it.
                    Pzz = GetMinPic(yuanTu)
                    ' The copy keeps the source file name, so picking two files with the same name
                    ' from different folders writes to the same target path.
                    Pzz.Save(LuJin & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    ' Image.FromFile keeps the source file open until the image is disposed, so
                    ' disposing it here releases that file.
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    ' The stored path uses a forward slash, unlike the backslash form produced by
                    ' the branch above.
                    LuJin = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' Setting the text raises T49_TextChanged, and that handler writes the path to the
                ' database.
                T49.Text = LuJin
            End If
        Catch ex As Exception
            ' Any failure in picking, resizing or saving is shown as its message, followed by a
            ' line asking the user to close the draw screen and retry, and then LianXi. The
            ' handler then returns without changing T49.
            MsgBox((ex.Message) & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Stores T50 as whole-number text in q50 of row 1 in qnbase.
    ''' </summary>
    Private Sub T50_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T50.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = T50.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        ' A changed value raises this handler again with the cleaned text before the update runs.
        T50.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        Dim mystr As String = "update qnbase set [q50]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", T50.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T51 as whole-number text in q51 of row 1 in qnbase.
    ''' </summary>
    Private Sub T51_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T51.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = T51.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        ' A changed value raises this handler again with the cleaned text before the update runs.
        T51.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        Dim mystr As String = "update qnbase set [q51]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", T51.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T52 unchecked in q52. The box holds the image path that Button3 fills in.
    ''' </summary>
    Private Sub T52_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T52.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim myinsert As OleDb.OleDbCommand
        Dim mystr As String = "update qnbase set [q52]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", T52.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T53 as whole-number text in q53 of row 1 in qnbase.
    ''' </summary>
    Private Sub T53_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T53.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = T53.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        T53.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        Dim mystr As String = "update qnbase set [q53]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", T53.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T54 as whole-number text in q54 of row 1 in qnbase.
    ''' </summary>
    Private Sub T54_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T54.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = T54.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        T54.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        Dim mystr As String = "update qnbase set [q54]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", T54.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T55 as whole-number text in q55 of row 1 in qnbase.
    ''' </summary>
    Private Sub T55_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T55.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = T55.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        T55.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        Dim mystr As String = "update qnbase set [q55]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", T55.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T56 as whole-number text in q56 of row 1 in qnbase.
    ''' </summary>
    Private Sub T56_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T56.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = T56.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        T56.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        Dim mystr As String = "update qnbase set [q56]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", T56.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Same pick, relative-path and copy steps as Button2, but it shrinks the image with GetMinPic1
    ''' and puts the result in T52.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim AppPath As String = Nothing
        Dim LuJin As String = Nothing
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            AppPath = Application.StartupPath
            LuJin = OpenFileDialog1.FileName
            If LuJin <> "" Then
                ' The same startup-folder prefix test as Button2. Files already inside the startup
                ' folder are referenced where they are, without resizing.
                If Strings.Left(LuJin, Len(AppPath) + 1) = AppPath & IO.Path.DirectorySeparatorChar Then
                    LuJin = Strings.Right(Replace(LuJin, AppPath, ""), Len(Replace(LuJin, AppPath, "")) - 1)
                Else
                    LuJin = Application.StartupPath & "/images/"
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    ' Uses GetMinPic1, not the GetMinPic that Button2 uses, so the copies made
                    ' here may differ in size from Button2's.
                    Pzz = GetMinPic1(yuanTu)
                    Pzz.Save(LuJin & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    LuJin = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' Setting the text raises T52_TextChanged, which stores the path in q52.
                T52.Text = LuJin
            End If
        Catch ex As Exception
            MsgBox((ex.Message) & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Saves T57 to q57 of row 1 in qnbase as "0" when checked and "1" when unchecked.
    ''' </summary>
    Private Sub T57_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T57.CheckedChanged
        Dim tf As String
        If T57.Checked Then
            tf = "0"
        Else
            tf = "1"
        End If
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim myinsert As OleDb.OleDbCommand
        ' The value can only be "0" or "1" from the branch above.
        Dim mystr As String = "update qnbase set [q57]='" & tf & "'" & " where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T58 unchecked in q58. The box holds the image path that Button4 fills in.
    ''' </summary>
    Private Sub T58_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T58.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim myinsert As OleDb.OleDbCommand
        Dim mystr As String = "update qnbase set [q58]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", T58.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Same as Button3, including GetMinPic1, but the resulting path goes to T58 and so to q58.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim AppPath As String = Nothing
        Dim LuJin As String = Nothing
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            AppPath = Application.StartupPath
            LuJin = OpenFileDialog1.FileName
            If LuJin <> "" Then
                If Strings.Left(LuJin, Len(AppPath) + 1) = AppPath & IO.Path.DirectorySeparatorChar Then
                    LuJin = Strings.Right(Replace(LuJin, AppPath, ""), Len(Replace(LuJin, AppPath, "")) - 1)
                Else
                    LuJin = Application.StartupPath & "/images/"
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    ' Pzz is reused here, so this must finish its save and dispose before another
                    ' button runs.
                    Pzz = GetMinPic1(yuanTu)
                    Pzz.Save(LuJin & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    LuJin = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' Setting the text raises T58_TextChanged, which stores the path in q58.
                T58.Text = LuJin
            End If
        Catch ex As Exception
            MsgBox((ex.Message) & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Stores T59 as whole-number text in q59 of row 1 in qnbase.
    ''' </summary>
    Private Sub T59_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T59.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = T59.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        T59.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        Dim mystr As String = "update qnbase set [q59]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", T59.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T60 as whole-number text in q60 of row 1 in qnbase.
    ''' </summary>
    Private Sub T60_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T60.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = T60.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        T60.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        Dim mystr As String = "update qnbase set [q60]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", T60.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T61 as whole-number text in q61 of row 1 in qnbase, the last column these handlers
    ''' write.
    ''' </summary>
    Private Sub T61_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T61.TextChanged
        Dim dbconn As New OleDb.OleDbConnection
        dbconn.ConnectionString = DB_CnStr()
        dbconn.Open()
        Dim TXT_Content As String = T61.Text
        If IsDBNull(TXT_Content) Then
            TXT_Content = ""
        Else
            If Not IsNumeric(TXT_Content) OrElse Math.Abs(CDbl(TXT_Content)) >= Integer.MaxValue Then
                TXT_Content = ""
            Else
                TXT_Content = CInt(TXT_Content)
            End If
        End If
        T61.Text = TXT_Content
        Dim myinsert As OleDb.OleDbCommand
        Dim mystr As String = "update qnbase set [q61]=? where [q0]=1"
        myinsert = New OleDb.OleDbCommand(mystr, dbconn)
        myinsert.Parameters.AddWithValue("?", T61.Text)
        myinsert.ExecuteNonQuery()
        dbconn.Close()
        dbconn = Nothing
    End Sub

End Class
