' Saves settings edited on this form into the database, one column per control, and only ever the
' row of table qnbase whose q0 is 1, or hands the value to EditTextSub for the picture buttons.
' Each handler builds its own OleDb connection from DB_CnStr, runs one UPDATE and closes it, so no
' connection is shared between handlers. The change handlers write only while isFirstPostBack is
' True, so filling the controls while it is False leaves the database alone; the click handlers
' have no such gate. Text boxes are reduced to whole numbers, check boxes to "0"/"1" flags,
' picture buttons to a path under the startup folder, and font buttons to a comma-separated font
' record.
Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Text
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores this box in column q71. The connection is opened before the text is checked, so text
    ''' that ends up empty still costs a round trip and clears the column to an empty string.
    ''' </summary>
    Private Sub T71_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T71.TextChanged
        If isFirstPostBack = True Then

            Dim Cn As New OleDb.OleDbConnection
            Cn.ConnectionString = DB_CnStr()
            Cn.Open()
            Dim shuRuZhi As String
            ' Text that is not numeric, or is outside the Integer range, is stored as an empty
            ' string. Numeric text is rounded to a whole number by CInt, so "3.6" becomes "4" and
            ' "2.5" becomes "2".
            shuRuZhi = T71.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            ' Writing the normalized text back raises TextChanged again whenever it differs, e.g.
            ' "3.6" becoming "4". The nested call finds "4" already whole, stores it and assigns
            ' the same text, which raises no further event; the outer call then stores "4" once
            ' more.
            T71.Text = shuRuZhi
            Dim Cmd As New OleDbCommand
            Dim sql As String
            ' After normalization the text is empty or the digits of an Integer with an optional
            ' minus sign, so it holds no quote character when placed between the literal quotes;
            ' the column receives text, not a number.
            sql = "update qnbase set [q71]='" & T71.Text & "' where [q0]=1"
            Cmd = New OleDbCommand(sql, Cn)
            ' If no row has q0 equal to 1, the update changes nothing and raises no error.
            Cmd.ExecuteNonQuery()
            Cn.Close()
            Cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Maps the check box to column q72 with an inverted flag: checked stores "0", unchecked stores
    ''' "1". The two branches differ only in that value.
    ''' </summary>
    Private Sub T72_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T72.CheckedChanged
        If isFirstPostBack = True Then
            If T72.Checked = True Then
                Dim tf As String = "0"
                Dim Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = DB_CnStr()
                Cn.Open()
                Dim Cmd As New OleDbCommand
                Dim sql As String
                sql = "update qnbase set [q72]='" & tf & "' where [q0]=1"
                Cmd = New OleDbCommand(sql, Cn)
                Cmd.ExecuteNonQuery()
                Cn.Close()
                Cn = Nothing
            Else
                Dim tf As String = "1"
                Dim Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = DB_CnStr()
                Cn.Open()
                Dim Cmd As New OleDbCommand
                Dim sql As String
                sql = "update qnbase set [q72]='" & tf & "' where [q0]=1"
                Cmd = New OleDbCommand(sql, Cn)
                Cmd.ExecuteNonQuery()
                Cn.Close()
                Cn = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same inverted flag as T72, stored in q73; code that reads q73 has to treat "0" as checked.
    ''' </summary>
    Private Sub T73_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T73.CheckedChanged
        If isFirstPostBack = True Then

            If T73.Checked = True Then
                Dim tf As String = "0"
                Dim Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = DB_CnStr()
                Cn.Open()
                Dim Cmd As New OleDbCommand
                Dim sql As String
                sql = "update qnbase set [q73]='" & tf & "' where [q0]=1"
                Cmd = New OleDbCommand(sql, Cn)
                Cmd.ExecuteNonQuery()
                Cn.Close()
                Cn = Nothing
            Else
                Dim tf As String = "1"
                Dim Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = DB_CnStr()
                Cn.Open()
                Dim Cmd As New OleDbCommand
                Dim sql As String
                sql = "update qnbase set [q73]='" & tf & "' where [q0]=1"
                Cmd = New OleDbCommand(sql, Cn)
                Cmd.ExecuteNonQuery()
                Cn.Close()
                Cn = Nothing
            End If

        End If

    End Sub

    ''' <summary>
    ''' Besides storing the inverted flag in q74, ties T38 and T39 to this box: checking it disables
    ''' both, unchecking enables both.
    ''' </summary>
    Private Sub T74_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T74.CheckedChanged
        If isFirstPostBack = True Then

            If T74.Checked = True Then
                Dim tf As String = "0"
                ' The enabled state is changed only inside the isFirstPostBack gate, so when this
                ' box is set while the flag is False, T38 and T39 keep whatever state they already
                ' had.
                T38.Enabled = False
                T39.Enabled = False
                Dim Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = DB_CnStr()
                Cn.Open()
                Dim Cmd As New OleDbCommand
                Dim sql As String
                sql = "update qnbase set [q74]='" & tf & "' where [q0]=1"
                Cmd = New OleDbCommand(sql, Cn)
                Cmd.ExecuteNonQuery()
                Cn.Close()
                Cn = Nothing
            Else
                Dim tf As String = "1"
                T38.Enabled = True
                T39.Enabled = True
                Dim Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = DB_CnStr()
                Cn.Open()
                Dim Cmd As New OleDbCommand
                Dim sql As String
                sql = "update qnbase set [q74]='" & tf & "' where [q0]=1"
                Cmd = New OleDbCommand(sql, Cn)
                Cmd.ExecuteNonQuery()
                Cn.Close()
                Cn = Nothing
            End If

        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick a picture for column q75 and shows it on the button. The file name is
    ''' cleared first, so a cancelled dialog leaves it empty and the handler returns before touching
    ''' anything.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try

            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim AppPath As String = Application.StartupPath
            Dim str As String = OpenFileDialog1.FileName
            If str = "" Then Exit Sub
            ' A file already inside the startup folder is used where it lies. For startup folder
            ' C:\App and file C:\App\images\a.png, removing the folder text leaves \images\a.png
            ' and Right drops the leading separator, giving images\a.png.
            If Strings.Left(str, Strings.Len(AppPath) + 1) = AppPath & IO.Path.DirectorySeparatorChar Then
                str = Strings.Right(Strings.Replace(str, AppPath, ""), Strings.Len(Strings.Replace(str, AppPath, "")) - 1)
            Else
                ' Any other file is not referenced in place: it is loaded, passed through
                ' GetMinPic and saved under the images folder of the startup folder with its
                ' original file name.
                str = Application.StartupPath & "/images/"
                Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                Pzz = GetMinPic(yuanTu)
                Pzz.Save(str & Path.GetFileName(OpenFileDialog1.FileName))
                ' The source image is disposed after saving because Image.FromFile keeps its file
                ' open until then. Pzz is a form-level field used here as a scratch holder and is
                ' set to Nothing so it does not keep a disposed image.
                yuanTu.Dispose()
                Pzz.Dispose()
                Pzz = Nothing
                str = "images/" & Path.GetFileName(OpenFileDialog1.FileName)
            End If
            ' The value handed over is relative to the startup folder, with backslashes from the
            ' first branch or a forward slash from the second.
            EditTextSub(str, "q75", 1)
            Try
                ' The preview is read back through the stored relative path and scaled to the
                ' button size less two pixels each way; the loaded image is disposed so the file
                ' is not held open. A preview failure is swallowed and leaves the stored path in
                ' place.
                Dim img As Image = Image.FromFile(Application.StartupPath & "/" & str)
                Dim bmp As New Bitmap(img, Button8.Width - 2, Button8.Height - 2)
                img.Dispose()
                Button8.Image = bmp
            Catch ex1 As Exception
            End Try
        Catch ex As Exception
            ' Errors from the dialog, the copy or EditTextSub end here in a message that joins the
            ' error text, a fixed retry hint and LianXi.
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & Me.LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Inverted flag for column q76, "0" when checked and "1" when unchecked, like the other check
    ''' boxes.
    ''' </summary>
    Private Sub T76_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T76.CheckedChanged
        If isFirstPostBack = True Then

            If T76.Checked = True Then
                Dim tf As String = "0"
                Dim Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = DB_CnStr()
                Cn.Open()
                Dim Cmd As New OleDbCommand
                Dim sql As String
                sql = "update qnbase set [q76]='" & tf & "' where [q0]=1"
                Cmd = New OleDbCommand(sql, Cn)
                Cmd.ExecuteNonQuery()
                Cn.Close()
                Cn = Nothing
            Else
                Dim tf As String = "1"
                Dim Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = DB_CnStr()
                Cn.Open()
                Dim Cmd As New OleDbCommand
                Dim sql As String
                sql = "update qnbase set [q76]='" & tf & "' where [q0]=1"
                Cmd = New OleDbCommand(sql, Cn)
                Cmd.ExecuteNonQuery()
                Cn.Close()
                Cn = Nothing
            End If

        End If

    End Sub

    ''' <summary>
    ''' Column q78 gets the same whole-number normalization as T71, including an empty string for
    ''' blank or out-of-range text; for example "-12.5" is stored as "-12".
    ''' </summary>
    Private Sub T78_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T78.TextChanged
        If isFirstPostBack = True Then

            Dim Cn As New OleDb.OleDbConnection
            Cn.ConnectionString = DB_CnStr()
            Cn.Open()
            Dim shuRuZhi As String
            shuRuZhi = T78.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T78.Text = shuRuZhi
            Dim Cmd As New OleDbCommand
            Dim sql As String
            sql = "update qnbase set [q78]='" & T78.Text & "' where [q0]=1"
            Cmd = New OleDbCommand(sql, Cn)
            Cmd.ExecuteNonQuery()
            Cn.Close()
            Cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stores q79. Text of exactly 2147483647 is turned into an empty string, because the bound
    ''' test uses &gt;= against Integer.MaxValue.
    ''' </summary>
    Private Sub T79_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T79.TextChanged
        If isFirstPostBack = True Then

            Dim Cn As New OleDb.OleDbConnection
            Cn.ConnectionString = DB_CnStr()
            Cn.Open()
            Dim shuRuZhi As String
            shuRuZhi = T79.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T79.Text = shuRuZhi
            Dim Cmd As New OleDbCommand
            Dim sql As String
            sql = "update qnbase set [q79]='" & T79.Text & "' where [q0]=1"
            Cmd = New OleDbCommand(sql, Cn)
            Cmd.ExecuteNonQuery()
            Cn.Close()
            Cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stores q80. Clearing the box stores an empty string rather than zero, since IsNumeric
    ''' rejects empty text.
    ''' </summary>
    Private Sub T80_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T80.TextChanged
        If isFirstPostBack = True Then

            Dim Cn As New OleDb.OleDbConnection
            Cn.ConnectionString = DB_CnStr()
            Cn.Open()
            Dim shuRuZhi As String
            shuRuZhi = T80.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T80.Text = shuRuZhi
            Dim Cmd As New OleDbCommand
            Dim sql As String
            sql = "update qnbase set [q80]='" & T80.Text & "' where [q0]=1"
            Cmd = New OleDbCommand(sql, Cn)
            Cmd.ExecuteNonQuery()
            Cn.Close()
            Cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stores q81. Because normalization runs on every change, a fractional part cannot be typed:
    ''' as soon as the text is numeric the box is rewritten to the rounded whole value.
    ''' </summary>
    Private Sub T81_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T81.TextChanged
        If isFirstPostBack = True Then

            Dim Cn As New OleDb.OleDbConnection
            Cn.ConnectionString = DB_CnStr()
            Cn.Open()
            Dim shuRuZhi As String
            shuRuZhi = T81.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T81.Text = shuRuZhi
            Dim Cmd As New OleDbCommand
            Dim sql As String
            sql = "update qnbase set [q81]='" & T81.Text & "' where [q0]=1"
            Cmd = New OleDbCommand(sql, Cn)
            Cmd.ExecuteNonQuery()
            Cn.Close()
            Cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted flag into q82: "0" for checked, "1" for unchecked.
    ''' </summary>
    Private Sub T82_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T82.CheckedChanged
        If isFirstPostBack = True Then

            If T82.Checked = True Then
                Dim tf As String = "0"
                Dim Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = DB_CnStr()
                Cn.Open()
                Dim Cmd As New OleDbCommand
                Dim sql As String
                sql = "update qnbase set [q82]='" & tf & "' where [q0]=1"
                Cmd = New OleDbCommand(sql, Cn)
                Cmd.ExecuteNonQuery()
                Cn.Close()
                Cn = Nothing
            Else
                Dim tf As String = "1"
                Dim Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = DB_CnStr()
                Cn.Open()
                Dim Cmd As New OleDbCommand
                Dim sql As String
                sql = "update qnbase set [q82]='" & tf & "' where [q0]=1"
                Cmd = New OleDbCommand(sql, Cn)
                Cmd.ExecuteNonQuery()
                Cn.Close()
                Cn = Nothing
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same pick, copy and preview steps as Button8, but the copy goes through GetMinPic1 and the
    ''' path is handed to EditTextSub for column q77.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try

            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim AppPath As String = Application.StartupPath
            Dim str As String = OpenFileDialog1.FileName
            If str = "" Then Exit Sub
            If Strings.Left(str, Strings.Len(AppPath) + 1) = AppPath & IO.Path.DirectorySeparatorChar Then
                str = Strings.Right(Strings.Replace(str, AppPath, ""), Strings.Len(Strings.Replace(str, AppPath, "")) - 1)
            Else
                str = Application.StartupPath & "/images/"
                Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                Pzz = GetMinPic1(yuanTu)
                Pzz.Save(str & Path.GetFileName(OpenFileDialog1.FileName))
                yuanTu.Dispose()
                Pzz.Dispose()
                Pzz = Nothing
                str = "images/" & Path.GetFileName(OpenFileDialog1.FileName)
            End If
            EditTextSub(str, "q77", 1)
            Try
                Dim img As Image = Image.FromFile(Application.StartupPath & "/" & str)
                Dim bmp As New Bitmap(img, Button7.Width - 2, Button7.Height - 2)
                img.Dispose()
                Button7.Image = bmp
            Catch ex1 As Exception
            End Try
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & Me.LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Identical to Button7 except that the column is q83; both buttons use GetMinPic1.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try

            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim AppPath As String = Application.StartupPath
            Dim str As String = OpenFileDialog1.FileName
            If str = "" Then Exit Sub
            ' The prefix test appends the separator, so a sibling folder whose name merely starts
            ' with the startup folder's name, such as C:\App2 beside C:\App, takes the copy
            ' branch.
            If Strings.Left(str, Strings.Len(AppPath) + 1) = AppPath & IO.Path.DirectorySeparatorChar Then
                str = Strings.Right(Strings.Replace(str, AppPath, ""), Strings.Len(Strings.Replace(str, AppPath, "")) - 1)
            Else
                str = Application.StartupPath & "/images/"
                Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                Pzz = GetMinPic1(yuanTu)
                Pzz.Save(str & Path.GetFileName(OpenFileDialog1.FileName))
                yuanTu.Dispose()
                Pzz.Dispose()
                Pzz = Nothing
                str = "images/" & Path.GetFileName(OpenFileDialog1.FileName)
            End If
            EditTextSub(str, "q83", 1)
            Try
                Dim img As Image = Image.FromFile(Application.StartupPath & "/" & str)
                Dim bmp As New Bitmap(img, Button6.Width - 2, Button6.Height - 2)
                img.Dispose()
                Button6.Image = bmp
            Catch ex1 As Exception
            End Try
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & Me.LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Whole-number normalization into q84. The UPDATE is built by concatenation only after
    ''' normalization, unlike T89, which passes its text as a parameter.
    ''' </summary>
    Private Sub T84_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T84.TextChanged
        If isFirstPostBack = True Then

            Dim Cn As New OleDb.OleDbConnection
            Cn.ConnectionString = DB_CnStr()
            Cn.Open()
            Dim shuRuZhi As String
            shuRuZhi = T84.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T84.Text = shuRuZhi
            Dim Cmd As New OleDbCommand
            Dim sql As String
            sql = "update qnbase set [q84]='" & T84.Text & "' where [q0]=1"
            Cmd = New OleDbCommand(sql, Cn)
            Cmd.ExecuteNonQuery()
            Cn.Close()
            Cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stores q85 the same way. Each change opens and closes a fresh connection, so typing a
    ''' five-digit number performs five updates.
    ''' </summary>
    Private Sub T85_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T85.TextChanged
        If isFirstPostBack = True Then

            Dim Cn As New OleDb.OleDbConnection
            Cn.ConnectionString = DB_CnStr()
            Cn.Open()
            Dim shuRuZhi As String
            shuRuZhi = T85.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T85.Text = shuRuZhi
            Dim Cmd As New OleDbCommand
            Dim sql As String
            sql = "update qnbase set [q85]='" & T85.Text & "' where [q0]=1"
            Cmd = New OleDbCommand(sql, Cn)
            Cmd.ExecuteNonQuery()
            Cn.Close()
            Cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stores q86. Pasting a non-numeric string clears both the box and the column.
    ''' </summary>
    Private Sub T86_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T86.TextChanged
        If isFirstPostBack = True Then

            Dim Cn As New OleDb.OleDbConnection
            Cn.ConnectionString = DB_CnStr()
            Cn.Open()
            Dim shuRuZhi As String
            shuRuZhi = T86.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T86.Text = shuRuZhi
            Dim Cmd As New OleDbCommand
            Dim sql As String
            sql = "update qnbase set [q86]='" & T86.Text & "' where [q0]=1"
            Cmd = New OleDbCommand(sql, Cn)
            Cmd.ExecuteNonQuery()
            Cn.Close()
            Cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stores q87. Negative values are kept, so "-3" is stored as "-3".
    ''' </summary>
    Private Sub T87_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T87.TextChanged
        If isFirstPostBack = True Then

            Dim Cn As New OleDb.OleDbConnection
            Cn.ConnectionString = DB_CnStr()
            Cn.Open()
            Dim shuRuZhi As String
            shuRuZhi = T87.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T87.Text = shuRuZhi
            Dim Cmd As New OleDbCommand
            Dim sql As String
            sql = "update qnbase set [q87]='" & T87.Text & "' where [q0]=1"
            Cmd = New OleDbCommand(sql, Cn)
            Cmd.ExecuteNonQuery()
            Cn.Close()
            Cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Inverted flag into q88, "0" when checked and "1" when unchecked.
    ''' </summary>
    Private Sub T88_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T88.CheckedChanged
        If isFirstPostBack = True Then
            If T88.Checked = True Then
                Dim tf As String = "0"
                Dim Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = DB_CnStr()
                Cn.Open()
                Dim Cmd As New OleDbCommand
                Dim sql As String
                sql = "update qnbase set [q88]='" & tf & "' where [q0]=1"
                Cmd = New OleDbCommand(sql, Cn)
                Cmd.ExecuteNonQuery()
                Cn.Close()
                Cn = Nothing
            Else
                Dim tf As String = "1"
                Dim Cn As New OleDb.OleDbConnection
                Cn.ConnectionString = DB_CnStr()
                Cn.Open()
                Dim Cmd As New OleDbCommand
                Dim sql As String
                sql = "update qnbase set [q88]='" & tf & "' where [q0]=1"
                Cmd = New OleDbCommand(sql, Cn)
                Cmd.ExecuteNonQuery()
                Cn.Close()
                Cn = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Free text for q89 is stored exactly as typed, with no normalization, and passed as a
    ''' parameter, so quotes in it are kept literally.
    ''' </summary>
    Private Sub T89_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T89.TextChanged
        If isFirstPostBack = True Then
            Dim Cn As New OleDb.OleDbConnection
            Cn.ConnectionString = DB_CnStr()
            Cn.Open()
            Dim Cmd As New OleDbCommand
            Dim sql As String
            ' OleDb binds parameters by position; the "?" name given to AddWithValue plays no part
            ' in matching.
            sql = "update qnbase set [q89]=? where [q0]=1"
            Cmd = New OleDbCommand(sql, Cn)
            Cmd.Parameters.AddWithValue("?", T89.Text)
            Cmd.ExecuteNonQuery()
            Cn.Close()
            Cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Opens a font dialog preset from the button, applies the choice to the button and stores it
    ''' in q90 as a comma-separated record. It runs on click, outside the isFirstPostBack gate.
    ''' </summary>
    Private Sub T90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T90.Click
        ' Any failure, including a database error, ends in a message. In that case the button may
        ' already show a font that was never stored.
        Dim Cn As New OleDb.OleDbConnection
        Try

            FontDialog1.Font = T90.Font
            FontDialog1.Color = T90.ForeColor
            ' The dialog result is not checked. On Cancel the dialog keeps the preset font and
            ' color, so the button's current values are written back unchanged.
            FontDialog1.ShowDialog()

            ' The connection is opened before the button changes, so if opening fails the button
            ' keeps its old font and color.
            Cn.ConnectionString = DB_CnStr()
            Cn.Open()

            T90.Font = FontDialog1.Font
            T90.ForeColor = FontDialog1.Color

            Dim ziTiJiLu As String
            Dim shuXing() As String
            ' Named colors are stored as "Red", others as "#0A141E", with no commas of their own.
            ziTiJiLu = ColorTranslator.ToHtml(FontDialog1.Color)

            ' Font.ToString returns a bracketed list such as [Font: Name=Arial, Size=9, Units=3,
            ' GdiCharSet=134, GdiVerticalFont=False]. Mid drops the two brackets, and Split on
            ' commas yields five name=value pieces.
            shuXing = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
            Dim i As Object

            For Each i In shuXing
                Dim jianZhi As Object = Split(i, "=")
                ' Only the text after "=" is kept, and True/False become 1/0, so the example adds
                ' ",Arial,9,3,134,0" after the color.
                ziTiJiLu = ziTiJiLu & "," & Replace(Replace(jianZhi(1), "True", "1"), "False", "0")
            Next
            ' Four style flags follow in the fixed order Bold, Italic, Underline, Strikeout. A
            ' bold Arial 9 in Red ends as "Red,Arial,9,3,134,0,1,0,0,0", and each value's position
            ' in the record is set by this order.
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

            Dim Cmd As New OleDbCommand
            Dim sql As String
            sql = "update qnbase set [q90]=? where [q0]=1"
            Cmd = New OleDbCommand(sql, Cn)
            Cmd.Parameters.AddWithValue("?", ziTiJiLu)
            Cmd.ExecuteNonQuery()
            Cn.Close()
            Cn = Nothing
        Catch ex As Exception
            ' Cn is declared outside the Try so it can be closed here. Close on a connection that
            ' never opened does nothing.
            Cn.Close()
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & Me.LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same font record as T90 for T94 and stores it in q94, also on click and without
    ''' the isFirstPostBack gate.
    ''' </summary>
    Private Sub T94_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T94.Click
        Dim Cn As New OleDb.OleDbConnection
        Try

            FontDialog1.Font = T94.Font
            FontDialog1.Color = T94.ForeColor
            FontDialog1.ShowDialog()

            Cn.ConnectionString = DB_CnStr()
            Cn.Open()

            ' The button takes the new font and color before the record is built and stored. If
            ' building it or the update fails, the button keeps the new look while q94 keeps its
            ' old record.
            T94.Font = FontDialog1.Font
            T94.ForeColor = FontDialog1.Color

            Dim ziTiJiLu As String
            Dim shuXing() As String
            ziTiJiLu = ColorTranslator.ToHtml(FontDialog1.Color)

            shuXing = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
            Dim i As Object

            For Each i In shuXing
                Dim jianZhi As Object = Split(i, "=")
                ziTiJiLu = ziTiJiLu & "," & Replace(Replace(jianZhi(1), "True", "1"), "False", "0")
            Next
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

            Dim Cmd As New OleDbCommand
            Dim sql As String
            sql = "update qnbase set [q94]=? where [q0]=1"
            Cmd = New OleDbCommand(sql, Cn)
            Cmd.Parameters.AddWithValue("?", ziTiJiLu)
            Cmd.ExecuteNonQuery()
            Cn.Close()
            Cn = Nothing
        Catch ex As Exception
            Cn.Close()
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & Me.LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Whole-number normalization into q91. Like the other numeric boxes, the value is written on
    ''' every change, not when the box loses focus.
    ''' </summary>
    Private Sub T91_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T91.TextChanged
        If isFirstPostBack = True Then

            Dim Cn As New OleDb.OleDbConnection
            Cn.ConnectionString = DB_CnStr()
            Cn.Open()
            Dim shuRuZhi As String
            shuRuZhi = T91.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T91.Text = shuRuZhi
            Dim Cmd As New OleDbCommand
            Dim sql As String
            sql = "update qnbase set [q91]='" & T91.Text & "' where [q0]=1"
            Cmd = New OleDbCommand(sql, Cn)
            Cmd.ExecuteNonQuery()
            Cn.Close()
            Cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stores q92 with the same normalization; among these text boxes, only T89 stores its text
    ''' without it.
    ''' </summary>
    Private Sub T92_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T92.TextChanged
        If isFirstPostBack = True Then

            Dim Cn As New OleDb.OleDbConnection
            Cn.ConnectionString = DB_CnStr()
            Cn.Open()
            Dim shuRuZhi As String
            shuRuZhi = T92.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T92.Text = shuRuZhi
            Dim Cmd As New OleDbCommand
            Dim sql As String
            sql = "update qnbase set [q92]='" & T92.Text & "' where [q0]=1"
            Cmd = New OleDbCommand(sql, Cn)
            Cmd.ExecuteNonQuery()
            Cn.Close()
            Cn = Nothing
        End If
    End Sub

End Class
