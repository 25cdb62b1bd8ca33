' Handles edits on a settings form and writes each one straight into the row of table qnbase whose
' q0 is 1. Four buttons let the user pick an image. The image is kept as a path relative to the
' program folder; a file from elsewhere is first passed through GetMinPic or GetMinPic1 and saved
' into the images folder. The path is then handed to EditTextSub under the button's key and drawn
' on the button. Two check boxes store an inverted 0/1 flag, one button stores a comma-separated
' font record, and many text boxes store a whole number or empty text. The text and check handlers
' write only while isFirstPostBack is True, and each handler opens and closes its own connection
' from DB_CnStr.
Imports System.IO
Imports System.Data.OleDb
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks an image for key q49. The file ends up as a relative path. With C:\App as StartupPath,
    ''' C:\App\pics\a.png becomes pics\a.png. A file such as D:\x\a.png goes through GetMinPic, is
    ''' saved as C:\App/images/a.png and is recorded as images/a.png. The same relative path is then
    ''' reloaded to draw the button.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim PicFileName As String, Dpath As String
        Try
            ' The dialog result is not checked, so clearing the name first makes a cancelled
            ' dialog leave it empty, and the empty name skips all the work below.
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dpath = Application.StartupPath
            PicFileName = OpenFileDialog1.FileName
            If PicFileName <> "" Then
                ' Comparing against the folder plus a separator keeps a sibling folder such as
                ' C:\App2\a.png from being taken as inside C:\App.
                If Strings.Left(PicFileName, Len(Dpath) + 1) = Dpath & IO.Path.DirectorySeparatorChar Then '图片在同一目录下
                    ' Removing the folder text from C:\App\pics\a.png leaves \pics\a.png, which is
                    ' 11 characters; keeping the rightmost 10 drops the leading separator to give
                    ' pics\a.png.
                    PicFileName = Strings.Right(Replace(PicFileName, Dpath, ""), Len(Replace(PicFileName, Dpath, "")) - 1)
                Else
                    PicFileName = Application.StartupPath + "/images/"
                    ' Only the file name is kept below, so pictures with the same name from
                    ' different folders end up as one file in images, and the later save replaces
                    ' the earlier.
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    ' The result goes into the shared field Pzz, which is disposed and set to
                    ' Nothing right after the save, so the field holds no image once this branch
                    ' ends.
                    Pzz = GetMinPic(yuanTu)
                    Pzz.Save(PicFileName + Path.GetFileName(OpenFileDialog1.FileName))
                    ' Disposing the source releases the lock that Image.FromFile keeps on the
                    ' chosen file.
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    PicFileName = "images/" + Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' Both branches reach this call with a path relative to the program folder, and
                ' the preview below is drawn only after it.
                EditTextSub(PicFileName, "q49", 1)
                ' If the preview fails, the error is swallowed: the path has already gone to
                ' EditTextSub, and the button keeps its old image.
                Try
                    Dim Eimage As Image
                    ' Joins the program folder with the relative path, so both branches are shown
                    ' through the same route; Windows accepts the mixed / and \ separators.
                    Dim Himage As Image = Image.FromFile(Application.StartupPath + "/" + PicFileName)
                    ' The new Bitmap copies the pixels at 2 pixels less than the button in each
                    ' direction, which lets Himage be disposed and its file unlocked straight
                    ' after.
                    Eimage = New Bitmap(Himage, Button2.Width - 2, Button2.Height - 2) '调整显示尺寸
                    Himage.Dispose()
                    Button2.Image = Eimage
                Catch error_str As Exception

                End Try
            End If
        Catch error_str As Exception
            ' Any failure while opening, copying or saving ends here with the exception text, a
            ' fixed prompt and the LianXi text.
            MsgBox(error_str.Message + vbCrLf + "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as Button2_Click, but for key q52, and images from outside the program folder go
    ''' through GetMinPic1 instead of GetMinPic.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim PicFileName As String, Dpath As String
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dpath = Application.StartupPath
            PicFileName = OpenFileDialog1.FileName
            If PicFileName <> "" Then
                If Strings.Left(PicFileName, Len(Dpath) + 1) = Dpath & IO.Path.DirectorySeparatorChar Then '图片在同一目录下
                    PicFileName = Strings.Right(Replace(PicFileName, Dpath, ""), Len(Replace(PicFileName, Dpath, "")) - 1)
                Else
                    ' The copy always lands in the images folder under the program folder, which
                    ' must already exist for the save to succeed.
                    PicFileName = Application.StartupPath + "/images/"
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    Pzz = GetMinPic1(yuanTu)
                    Pzz.Save(PicFileName + Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    PicFileName = "images/" + Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' Key q52 ties this picture to Button3.
                EditTextSub(PicFileName, "q52", 1)
                Try
                    Dim Eimage As Image
                    Dim Himage As Image = Image.FromFile(Application.StartupPath + "/" + PicFileName)
                    ' The preview is sized from Button3's own width and height, so resizing the
                    ' button changes the scaled copy.
                    Eimage = New Bitmap(Himage, Button3.Width - 2, Button3.Height - 2) '调整显示尺寸
                    Himage.Dispose()
                    Button3.Image = Eimage
                Catch error_str As Exception

                End Try
            End If
        Catch error_str As Exception
            MsgBox(error_str.Message + vbCrLf + "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as Button3_Click, including GetMinPic1, for key q58 and Button4.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim PicFileName As String, Dpath As String
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dpath = Application.StartupPath
            PicFileName = OpenFileDialog1.FileName
            If PicFileName <> "" Then
                If Strings.Left(PicFileName, Len(Dpath) + 1) = Dpath & IO.Path.DirectorySeparatorChar Then '图片在同一目录下
                    PicFileName = Strings.Right(Replace(PicFileName, Dpath, ""), Len(Replace(PicFileName, Dpath, "")) - 1)
                Else
                    PicFileName = Application.StartupPath + "/images/"
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    Pzz = GetMinPic1(yuanTu)
                    Pzz.Save(PicFileName + Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    PicFileName = "images/" + Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' Key q58 ties this picture to Button4.
                EditTextSub(PicFileName, "q58", 1)
                Try
                    Dim Eimage As Image
                    Dim Himage As Image = Image.FromFile(Application.StartupPath + "/" + PicFileName)
                    Eimage = New Bitmap(Himage, Button4.Width - 2, Button4.Height - 2) '调整显示尺寸
                    Himage.Dispose()
                    Button4.Image = Eimage
                Catch error_str As Exception

                End Try
            End If
        Catch error_str As Exception
            MsgBox(error_str.Message + vbCrLf + "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as Button3_Click, including GetMinPic1, for key q67 and Button5.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim PicFileName As String, Dpath As String
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dpath = Application.StartupPath
            PicFileName = OpenFileDialog1.FileName
            If PicFileName <> "" Then
                If Strings.Left(PicFileName, Len(Dpath) + 1) = Dpath & IO.Path.DirectorySeparatorChar Then '图片在同一目录下
                    PicFileName = Strings.Right(Replace(PicFileName, Dpath, ""), Len(Replace(PicFileName, Dpath, "")) - 1)
                Else
                    PicFileName = Application.StartupPath + "/images/"
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    Pzz = GetMinPic1(yuanTu)
                    Pzz.Save(PicFileName + Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    PicFileName = "images/" + Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' Key q67 ties this picture to Button5.
                EditTextSub(PicFileName, "q67", 1)
                Try
                    Dim Eimage As Image
                    Dim Himage As Image = Image.FromFile(Application.StartupPath + "/" + PicFileName)
                    Eimage = New Bitmap(Himage, Button5.Width - 2, Button5.Height - 2) '调整显示尺寸
                    Himage.Dispose()
                    Button5.Image = Eimage
                Catch error_str As Exception

                End Try
            End If
        Catch error_str As Exception
            MsgBox(error_str.Message + vbCrLf + "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Stores T57's state as text in column q57, inverted: checked writes "0" and unchecked writes
    ''' "1". It runs only while isFirstPostBack is True; otherwise the box changes on screen and
    ''' nothing is written.
    ''' </summary>
    Private Sub T57_CheckedChanged(sender As Object, e As EventArgs) Handles T57.CheckedChanged
        If isFirstPostBack = True Then
            Dim str As String, strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            If T57.Checked = True Then
                str = "0"
            Else
                str = "1"
            End If
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            selectCmd = New OleDbCommand
            ' The value placed between the quotes is always "0" or "1", chosen just above.
            Dim szSQL As String = ("update qnbase set [q57]='" + str + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            ' Updates every row whose q0 is 1; if no such row exists, nothing changes and no error
            ' is raised.
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same inverted flag as T57_CheckedChanged, stored in column q63: checked gives "0".
    ''' </summary>
    Private Sub T63_CheckedChanged(sender As Object, e As EventArgs) Handles T63.CheckedChanged
        If isFirstPostBack = True Then
            Dim str As String, strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            If T63.Checked = True Then
                str = "0"
            Else
                str = "1"
            End If
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            selectCmd = New OleDbCommand
            Dim szSQL As String = ("update qnbase set [q63]='" + str + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Lets the user choose a font and colour for T64 and saves them to q64 as one comma-separated
    ''' record. The record holds the colour, the five values from Font.ToString, then Bold, Italic,
    ''' Underline and Strikeout as 1 or 0. Unlike the text and check handlers, it is not gated by
    ''' isFirstPostBack.
    ''' </summary>
    Private Sub T64_Click(sender As Object, e As EventArgs) Handles T64.Click
        Dim cn As OleDbConnection
        ' Created before the Try so the Catch can close it; closing a connection that never opened
        ' does not throw.
        cn = New OleDbConnection
        Try
            ' The dialog result is not checked, so seeding the dialog with the current font and
            ' colour makes Cancel return those same values, and the record is rewritten unchanged.
            FontDialog1.Font = T64.Font
            FontDialog1.Color = T64.ForeColor
            FontDialog1.ShowDialog()
            Dim strCon As String
            Dim selectCmd As OleDbCommand
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            ' The button takes the chosen font and colour before the value is built and written.
            ' Any later error ends in the message in Catch, leaving the button showing the new
            ' font.
            T64.Font = FontDialog1.Font
            T64.ForeColor = FontDialog1.Color
            ' ToHtml gives "Gray" for a named colour and "#0A141E" for any other, with no commas
            ' to shift the fields after it.
            Dim ziTiJiLu As String = ColorTranslator.ToHtml(FontDialog1.Color)

            ' Font.ToString has the form [Font: Name=Arial, Size=9, Units=3, GdiCharSet=1,
            ' GdiVerticalFont=False]. Mid drops the brackets, Split on commas gives five key=value
            ' parts, and the loop keeps the text after each =, so this example adds
            ' ,Arial,9,3,1,0.
            Dim shuXing As String() = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
            For i As Object = LBound(shuXing) To UBound(shuXing)
                Dim jianZhi As String() = Split(shuXing(i), "=")
                ' Only True and False are turned into 1 and 0; the name and numbers are copied as
                ' text.
                ziTiJiLu = ziTiJiLu + "," + Replace(Replace(jianZhi(1), "True", "1"), "False", "0")
            Next

            ' The four style flags follow in a fixed order, giving ten fields in all. Bold Arial 9
            ' in black would give Black,Arial,9,3,1,0,1,0,0,0.
            If FontDialog1.Font.Bold = True Then
                ziTiJiLu = ziTiJiLu + ",1"
            Else
                ziTiJiLu = ziTiJiLu + ",0"
            End If
            If FontDialog1.Font.Italic = True Then
                ziTiJiLu = ziTiJiLu + ",1"
            Else
                ziTiJiLu = ziTiJiLu + ",0"
            End If
            If FontDialog1.Font.Underline = True Then
                ziTiJiLu = ziTiJiLu + ",1"
            Else
                ziTiJiLu = ziTiJiLu + ",0"
            End If
            If FontDialog1.Font.Strikeout = True Then
                ziTiJiLu = ziTiJiLu + ",1"
            Else
                ziTiJiLu = ziTiJiLu + ",0"
            End If

            selectCmd = New OleDbCommand
            ' OleDb binds ? markers by position, so the name passed to AddWithValue does not
            ' matter. The record goes in as a parameter, so its commas and any quote in a font
            ' name reach q64 as they are.
            Dim szSQL As String = ("update qnbase set [q64]=? where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.Parameters.AddWithValue("?", ziTiJiLu)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        Catch error_str As Exception
            ' Closes the connection before the message is shown.
            cn.Close()
            MsgBox(error_str.Message + vbCrLf + "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Reduces T50 to a whole number or empty text and stores it in q50 on every text change while
    ''' isFirstPostBack is True.
    ''' </summary>
    Private Sub T50_TextChanged(sender As Object, e As EventArgs) Handles T50.TextChanged
        If isFirstPostBack = True Then
            Dim strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            ' The connection is opened before the text is checked and stays open for the single
            ' update below.
            cn.Open()
            Dim shuRuZhi As String = T50.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                ' CInt rounds half to even, so "3.6" becomes "4" and "2.5" becomes "2". Text
                ' beyond the Integer range, such as "3000000000", is saved empty like non-numeric
                ' text.
                shuRuZhi = CInt(shuRuZhi)
            End If
            ' When the text differs, writing it back raises TextChanged again. For "7.0", the
            ' nested run sees "7" and stores it, then this run stores "7" once more.
            T50.Text = shuRuZhi
            selectCmd = New OleDbCommand
            ' Uses T50.Text after the write-back, so the stored text is the reduced value, never
            ' the raw input.
            Dim szSQL As String = ("update qnbase set [q50]='" + T50.Text + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same reduction as T50_TextChanged, stored in column q51.
    ''' </summary>
    Private Sub T51_TextChanged(sender As Object, e As EventArgs) Handles T51.TextChanged
        If isFirstPostBack = True Then
            Dim strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            Dim shuRuZhi As String = T51.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T51.Text = shuRuZhi
            selectCmd = New OleDbCommand
            Dim szSQL As String = ("update qnbase set [q51]='" + T51.Text + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same reduction as T50_TextChanged, stored in column q53.
    ''' </summary>
    Private Sub T53_TextChanged(sender As Object, e As EventArgs) Handles T53.TextChanged
        If isFirstPostBack = True Then
            Dim strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            Dim shuRuZhi As String = T53.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T53.Text = shuRuZhi
            selectCmd = New OleDbCommand
            Dim szSQL As String = ("update qnbase set [q53]='" + T53.Text + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same reduction as T50_TextChanged, stored in column q54.
    ''' </summary>
    Private Sub T54_TextChanged(sender As Object, e As EventArgs) Handles T54.TextChanged
        If isFirstPostBack = True Then
            Dim strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            Dim shuRuZhi As String = T54.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                ' Clearing the box also lands here, since IsNumeric("") is False, so q54 gets an
                ' empty string rather than a null.
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T54.Text = shuRuZhi
            selectCmd = New OleDbCommand
            Dim szSQL As String = ("update qnbase set [q54]='" + T54.Text + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same reduction as T50_TextChanged, stored in column q55.
    ''' </summary>
    Private Sub T55_TextChanged(sender As Object, e As EventArgs) Handles T55.TextChanged
        If isFirstPostBack = True Then
            Dim strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            Dim shuRuZhi As String = T55.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                ' Surrounding spaces do not stop IsNumeric, and the Integer's text has none, so "
                ' 12 " is written back and stored as "12".
                shuRuZhi = CInt(shuRuZhi)
            End If
            T55.Text = shuRuZhi
            selectCmd = New OleDbCommand
            Dim szSQL As String = ("update qnbase set [q55]='" + T55.Text + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same reduction as T50_TextChanged, stored in column q56.
    ''' </summary>
    Private Sub T56_TextChanged(sender As Object, e As EventArgs) Handles T56.TextChanged
        If isFirstPostBack = True Then
            Dim strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            Dim shuRuZhi As String = T56.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T56.Text = shuRuZhi
            selectCmd = New OleDbCommand
            ' The value sits between quotes, so q56 receives text such as '15' and not a number.
            Dim szSQL As String = ("update qnbase set [q56]='" + T56.Text + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same reduction as T50_TextChanged, stored in column q59.
    ''' </summary>
    Private Sub T59_TextChanged(sender As Object, e As EventArgs) Handles T59.TextChanged
        If isFirstPostBack = True Then
            Dim strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            ' Each change, and so each keystroke, opens a new connection that is closed after the
            ' single update.
            cn.Open()
            Dim shuRuZhi As String = T59.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T59.Text = shuRuZhi
            selectCmd = New OleDbCommand
            Dim szSQL As String = ("update qnbase set [q59]='" + T59.Text + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same reduction as T50_TextChanged, stored in column q60.
    ''' </summary>
    Private Sub T60_TextChanged(sender As Object, e As EventArgs) Handles T60.TextChanged
        If isFirstPostBack = True Then
            Dim strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            Dim shuRuZhi As String = T60.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                ' The Integer is turned back into plain text, so leading zeros go: "0012" is
                ' stored as "12".
                shuRuZhi = CInt(shuRuZhi)
            End If
            T60.Text = shuRuZhi
            selectCmd = New OleDbCommand
            Dim szSQL As String = ("update qnbase set [q60]='" + T60.Text + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same reduction as T50_TextChanged, stored in column q61.
    ''' </summary>
    Private Sub T61_TextChanged(sender As Object, e As EventArgs) Handles T61.TextChanged
        If isFirstPostBack = True Then
            Dim strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            Dim shuRuZhi As String = T61.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T61.Text = shuRuZhi
            selectCmd = New OleDbCommand
            ' Like the other text handlers, this writes to the single row whose q0 is 1.
            Dim szSQL As String = ("update qnbase set [q61]='" + T61.Text + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same reduction as T50_TextChanged, stored in column q62.
    ''' </summary>
    Private Sub T62_TextChanged(sender As Object, e As EventArgs) Handles T62.TextChanged
        If isFirstPostBack = True Then
            Dim strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            Dim shuRuZhi As String = T62.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            ' The write-back happens before the SQL is built, so the SQL string always uses the
            ' reduced text.
            T62.Text = shuRuZhi
            selectCmd = New OleDbCommand
            Dim szSQL As String = ("update qnbase set [q62]='" + T62.Text + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same reduction as T50_TextChanged, stored in column q65.
    ''' </summary>
    Private Sub T65_TextChanged(sender As Object, e As EventArgs) Handles T65.TextChanged
        If isFirstPostBack = True Then
            Dim strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            Dim shuRuZhi As String = T65.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            ' Unchanged text raises no second TextChanged, so an already whole number is stored
            ' only once.
            T65.Text = shuRuZhi
            selectCmd = New OleDbCommand
            Dim szSQL As String = ("update qnbase set [q65]='" + T65.Text + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same reduction as T50_TextChanged, stored in column q66.
    ''' </summary>
    Private Sub T66_TextChanged(sender As Object, e As EventArgs) Handles T66.TextChanged
        If isFirstPostBack = True Then
            Dim strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            Dim shuRuZhi As String = T66.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T66.Text = shuRuZhi
            selectCmd = New OleDbCommand
            Dim szSQL As String = ("update qnbase set [q66]='" + T66.Text + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same reduction as T50_TextChanged, stored in column q68.
    ''' </summary>
    Private Sub T68_TextChanged(sender As Object, e As EventArgs) Handles T68.TextChanged
        If isFirstPostBack = True Then
            Dim strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            Dim shuRuZhi As String = T68.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T68.Text = shuRuZhi
            selectCmd = New OleDbCommand
            Dim szSQL As String = ("update qnbase set [q68]='" + T68.Text + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same reduction as T50_TextChanged, stored in column q69.
    ''' </summary>
    Private Sub T69_TextChanged(sender As Object, e As EventArgs) Handles T69.TextChanged
        If isFirstPostBack = True Then
            Dim strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            Dim shuRuZhi As String = T69.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T69.Text = shuRuZhi
            selectCmd = New OleDbCommand
            Dim szSQL As String = ("update qnbase set [q69]='" + T69.Text + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same reduction as T50_TextChanged, stored in column q70; while isFirstPostBack is False,
    ''' edits to T70 stay on screen only.
    ''' </summary>
    Private Sub T70_TextChanged(sender As Object, e As EventArgs) Handles T70.TextChanged
        If isFirstPostBack = True Then
            Dim strCon As String
            Dim cn As OleDbConnection
            Dim selectCmd As OleDbCommand
            cn = New OleDbConnection
            strCon = DB_CnStr()
            cn.ConnectionString = strCon
            cn.Open()
            Dim shuRuZhi As String = T70.Text
            If IsDBNull(shuRuZhi) Then
                shuRuZhi = ""
            ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                shuRuZhi = ""
            Else
                shuRuZhi = CInt(shuRuZhi)
            End If
            T70.Text = shuRuZhi
            selectCmd = New OleDbCommand
            ' T70.Text is read after the write-back, so q70 holds either a whole number's text or
            ' an empty string.
            Dim szSQL As String = ("update qnbase set [q70]='" + T70.Text + "' where [q0]=1")
            selectCmd = New OleDbCommand(szSQL, cn)
            selectCmd.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        End If
    End Sub
End Class
