' The handlers that Forma2's controls lacked, working as Form2's of the same names. T8 to T11,
' T17 and TextBox1, which Form2 lacks, keep a path as typed, as the path boxes beside them do, in
' the column the load reads into them; Button1, B3 and B4 fill them as Button15 and Button13 fill
' theirs. Settings are saved only while isFirstPostBack is True.
Partial Public Class Forma2
    Inherits System.Windows.Forms.Form

    ' Whole numbers, "" for anything else.
    Private Sub T4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4.TextChanged
        ' While isFirstPostBack is False the handler returns before touching the box, so the text
        ' is neither cleaned nor saved.
        If Not isFirstPostBack Then Exit Sub
        ' The box is rewritten before saving so the stored text is what it shows; when cleaning
        ' changes the text, the assignment raises TextChanged again and this handler re-enters
        ' with the cleaned text, saving it, before the outer call saves it as well.
        T4.Text = ZhengShu(T4.Text)
        ' Column q4 of row 1 receives the value.
        EditTextSub(T4.Text, "q4", 1)
    End Sub

    Private Sub T5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T5.TextChanged
        ' T5 to T43 below repeat T4's steps, each with the column of its own number.
        If Not isFirstPostBack Then Exit Sub
        T5.Text = ZhengShu(T5.Text)
        EditTextSub(T5.Text, "q5", 1)
    End Sub

    Private Sub T6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T6.TextChanged
        If Not isFirstPostBack Then Exit Sub
        T6.Text = ZhengShu(T6.Text)
        EditTextSub(T6.Text, "q6", 1)
    End Sub

    Private Sub T7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T7.TextChanged
        If Not isFirstPostBack Then Exit Sub
        T7.Text = ZhengShu(T7.Text)
        EditTextSub(T7.Text, "q7", 1)
    End Sub

    Private Sub T12_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T12.TextChanged
        If Not isFirstPostBack Then Exit Sub
        T12.Text = ZhengShu(T12.Text)
        EditTextSub(T12.Text, "q12", 1)
    End Sub

    Private Sub T23_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T23.TextChanged
        If Not isFirstPostBack Then Exit Sub
        T23.Text = ZhengShu(T23.Text)
        EditTextSub(T23.Text, "q23", 1)
    End Sub

    Private Sub T24_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T24.TextChanged
        If Not isFirstPostBack Then Exit Sub
        T24.Text = ZhengShu(T24.Text)
        EditTextSub(T24.Text, "q24", 1)
    End Sub

    Private Sub T28_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T28.TextChanged
        If Not isFirstPostBack Then Exit Sub
        T28.Text = ZhengShu(T28.Text)
        EditTextSub(T28.Text, "q28", 1)
    End Sub

    Private Sub T29_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T29.TextChanged
        If Not isFirstPostBack Then Exit Sub
        T29.Text = ZhengShu(T29.Text)
        EditTextSub(T29.Text, "q29", 1)
    End Sub

    Private Sub T38_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T38.TextChanged
        If Not isFirstPostBack Then Exit Sub
        T38.Text = ZhengShu(T38.Text)
        EditTextSub(T38.Text, "q38", 1)
    End Sub

    Private Sub T39_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T39.TextChanged
        If Not isFirstPostBack Then Exit Sub
        T39.Text = ZhengShu(T39.Text)
        EditTextSub(T39.Text, "q39", 1)
    End Sub

    Private Sub T40_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T40.TextChanged
        If Not isFirstPostBack Then Exit Sub
        T40.Text = ZhengShu(T40.Text)
        EditTextSub(T40.Text, "q40", 1)
    End Sub

    Private Sub T41_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T41.TextChanged
        If Not isFirstPostBack Then Exit Sub
        T41.Text = ZhengShu(T41.Text)
        EditTextSub(T41.Text, "q41", 1)
    End Sub

    Private Sub T42_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T42.TextChanged
        If Not isFirstPostBack Then Exit Sub
        T42.Text = ZhengShu(T42.Text)
        EditTextSub(T42.Text, "q42", 1)
    End Sub

    Private Sub T43_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T43.TextChanged
        If Not isFirstPostBack Then Exit Sub
        T43.Text = ZhengShu(T43.Text)
        EditTextSub(T43.Text, "q43", 1)
    End Sub

    ' Whole numbers, with a default for anything else and for negatives.
    Private Sub T14_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T14.TextChanged
        If Not isFirstPostBack Then Exit Sub
        ' 4 replaces a non-number or a negative here, so unlike T4 this box is never left empty.
        T14.Text = ZhengShu(T14.Text, "4")
        EditTextSub(T14.Text, "q14", 1)
    End Sub

    Private Sub T33_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T33.TextChanged
        If Not isFirstPostBack Then Exit Sub
        ' Same as T14, with 1 as the fallback.
        T33.Text = ZhengShu(T33.Text, "1")
        EditTextSub(T33.Text, "q33", 1)
    End Sub

    Private Sub T37_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T37.TextChanged
        If Not isFirstPostBack Then Exit Sub
        ' The fallback 5 is also the seconds Form6 uses when its Q37 is empty.
        T37.Text = ZhengShu(T37.Text, "5")
        EditTextSub(T37.Text, "q37", 1)
    End Sub

    ' Rotation speed, 1 to 200; 70 for anything else.
    Private Sub T15_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T15.TextChanged
        If Not isFirstPostBack Then Exit Sub
        ' IsNumeric screens out empty and non-numeric text first, so the CDbl calls below cannot
        ' throw on it.
        If Not IsNumeric(T15.Text) Then
            ' Assigning an Integer sets the text to its digits; that change re-enters this
            ' handler, which then takes a numeric branch.
            T15.Text = 70
        ElseIf CDbl(T15.Text) >= 200 Then
            T15.Text = 200
        ElseIf CDbl(T15.Text) <= 1 Then
            T15.Text = 1
        Else
            ' CInt rounds to the nearest whole number with halves to even: 12.6 becomes 13, 12.5
            ' becomes 12, 13.5 becomes 14.
            T15.Text = CInt(T15.Text)
        End If
        EditTextSub(T15.Text, "q15", 1)
    End Sub

    ' Text as typed.
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Path text is stored exactly as typed, with no check that the file exists; Button1 fills
        ' it with a path relative to the program folder.
        If isFirstPostBack Then EditTextSub(TextBox1.Text, "q1", 1)
    End Sub

    Private Sub T8_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T8.TextChanged
        If isFirstPostBack Then EditTextSub(T8.Text, "q8", 1)
    End Sub

    Private Sub T9_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T9.TextChanged
        If isFirstPostBack Then EditTextSub(T9.Text, "q9", 1)
    End Sub

    Private Sub T10_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T10.TextChanged
        If isFirstPostBack Then EditTextSub(T10.Text, "q10", 1)
    End Sub

    Private Sub T11_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T11.TextChanged
        If isFirstPostBack Then EditTextSub(T11.Text, "q11", 1)
    End Sub

    Private Sub T17_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T17.TextChanged
        If isFirstPostBack Then EditTextSub(T17.Text, "q17", 1)
    End Sub

    Private Sub T20_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T20.TextChanged
        If isFirstPostBack Then EditTextSub(T20.Text, "q20", 1)
    End Sub

    Private Sub T25_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T25.TextChanged
        If isFirstPostBack Then EditTextSub(T25.Text, "q25", 1)
    End Sub

    Private Sub T32_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T32.TextChanged
        If isFirstPostBack Then EditTextSub(T32.Text, "q32", 1)
    End Sub

    Private Sub T35_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T35.TextChanged
        If isFirstPostBack Then EditTextSub(T35.Text, "q35", 1)
    End Sub

    Private Sub T44_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T44.TextChanged
        If isFirstPostBack Then EditTextSub(T44.Text, "q44", 1)
    End Sub

    Private Sub T2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2.SelectedIndexChanged
        ' The selected item's text, not its index, is what gets stored.
        If isFirstPostBack Then EditTextSub(T2.Text, "q2", 1)
    End Sub

    Private Sub T16_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T16.SelectedIndexChanged
        If Not isFirstPostBack Then Exit Sub
        ' The value is handed to EditTextSub before ShowJXGL is called.
        EditTextSub(T16.Text, "q16", 1)
        ShowJXGL()
    End Sub

    ' Ticked is kept as "0", clear as "1".
    Private Sub T13_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T13.CheckedChanged
        If Not isFirstPostBack Then Exit Sub
        ' Ticking T13 greys out T42 and T43; their saved values stay, only editing is blocked.
        T42.Enabled = Not T13.Checked
        T43.Enabled = Not T13.Checked
        ' Readers test the stored text against "0" (Form6's Q(..., "1") = "0" checks, for one), so
        ' any other text counts as unticked.
        EditTextSub(If(T13.Checked, "0", "1"), "q13", 1)
    End Sub

    Private Sub T22_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T22.CheckedChanged
        If isFirstPostBack Then EditTextSub(If(T22.Checked, "0", "1"), "q22", 1)
    End Sub

    Private Sub T27_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T27.CheckedChanged
        If isFirstPostBack Then EditTextSub(If(T27.Checked, "0", "1"), "q27", 1)
    End Sub

    Private Sub T30_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T30.CheckedChanged
        If isFirstPostBack Then EditTextSub(If(T30.Checked, "0", "1"), "q30", 1)
    End Sub

    Private Sub T31_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T31.CheckedChanged
        If isFirstPostBack Then EditTextSub(If(T31.Checked, "0", "1"), "q31", 1)
    End Sub

    Private Sub T34_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T34.CheckedChanged
        If isFirstPostBack Then EditTextSub(If(T34.Checked, "0", "1"), "q34", 1)
    End Sub

    Private Sub T36_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T36.CheckedChanged
        If Not isFirstPostBack Then Exit Sub
        ' T37 is usable only while T36 is ticked, the opposite sense of T13, which disables its
        ' pair when ticked.
        T37.Enabled = T36.Checked
        EditTextSub(If(T36.Checked, "0", "1"), "q36", 1)
    End Sub

    Private Sub B21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B21.Click
        Try
            ' Any exception from ZiTiStr is swallowed and nothing is saved for that click; unlike
            ' the text handlers, this one does not test isFirstPostBack.
            EditTextSub(ZiTiStr(B21), "q21", 1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub B26_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B26.Click
        Try
            EditTextSub(ZiTiStr(B26), "q26", 1)
        Catch ex As Exception
        End Try
    End Sub

    ' The five input rows, shuru rows 1 to 5.
    Private Sub SR1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR1.CheckedChanged
        ' Row 1 of shuru; a tick stores "0", which Form9 selects on (q11='0') to show the field
        ' and Form5 requires to keep its column.
        If isFirstPostBack Then EditTextSub(If(SR1.Checked, "0", "1"), "q11", 1, "shuru")
    End Sub

    Private Sub SR1a_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR1a.TextChanged
        ' q1 is the field's label: Form9 shows it beside the box and in its error messages, and
        ' Form5 uses it as the column header when it is non-empty and not already taken.
        If isFirstPostBack Then EditTextSub(SR1a.Text, "q1", 1, "shuru")
    End Sub

    Private Sub SR1b_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR1b.TextChanged
        If Not isFirstPostBack Then Exit Sub
        ' The fallback is the row's own number, so a blank or bad order puts the row back in its
        ' natural place, as Form9 does for an empty Q9; Form9 also breaks ties by Q0.
        SR1b.Text = ZhengShu(SR1b.Text, "1")
        EditTextSub(SR1b.Text, "q9", 1, "shuru")
    End Sub

    Private Sub SR1c_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR1c.SelectedIndexChanged
        ' Form9 matches this text against 文本, 手机 and 身份证; any other non-empty text matches none of
        ' them and passes Form9's check.
        If isFirstPostBack Then EditTextSub(SR1c.Text, "q8", 1, "shuru")
    End Sub

    Private Sub SR1d_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR1d.Click
        Try
            ' q2 is the label's font string, which Form9 applies through Form2.ShuruZiTi.
            EditTextSub(ZiTiStr(SR1d), "q2", 1, "shuru")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SR2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR2.CheckedChanged
        ' Rows 2 to 5 repeat row 1's handlers, with their own number as both the EditTextSub row
        ' and the order fallback.
        If isFirstPostBack Then EditTextSub(If(SR2.Checked, "0", "1"), "q11", 2, "shuru")
    End Sub

    Private Sub SR2a_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR2a.TextChanged
        If isFirstPostBack Then EditTextSub(SR2a.Text, "q1", 2, "shuru")
    End Sub

    Private Sub SR2b_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR2b.TextChanged
        If Not isFirstPostBack Then Exit Sub
        SR2b.Text = ZhengShu(SR2b.Text, "2")
        EditTextSub(SR2b.Text, "q9", 2, "shuru")
    End Sub

    Private Sub SR2c_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR2c.SelectedIndexChanged
        If isFirstPostBack Then EditTextSub(SR2c.Text, "q8", 2, "shuru")
    End Sub

    Private Sub SR2d_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR2d.Click
        Try
            EditTextSub(ZiTiStr(SR2d), "q2", 2, "shuru")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SR3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR3.CheckedChanged
        If isFirstPostBack Then EditTextSub(If(SR3.Checked, "0", "1"), "q11", 3, "shuru")
    End Sub

    Private Sub SR3a_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR3a.TextChanged
        If isFirstPostBack Then EditTextSub(SR3a.Text, "q1", 3, "shuru")
    End Sub

    Private Sub SR3b_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR3b.TextChanged
        If Not isFirstPostBack Then Exit Sub
        SR3b.Text = ZhengShu(SR3b.Text, "3")
        EditTextSub(SR3b.Text, "q9", 3, "shuru")
    End Sub

    Private Sub SR3c_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR3c.SelectedIndexChanged
        If isFirstPostBack Then EditTextSub(SR3c.Text, "q8", 3, "shuru")
    End Sub

    Private Sub SR3d_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR3d.Click
        Try
            EditTextSub(ZiTiStr(SR3d), "q2", 3, "shuru")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SR4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR4.CheckedChanged
        If isFirstPostBack Then EditTextSub(If(SR4.Checked, "0", "1"), "q11", 4, "shuru")
    End Sub

    Private Sub SR4a_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR4a.TextChanged
        If isFirstPostBack Then EditTextSub(SR4a.Text, "q1", 4, "shuru")
    End Sub

    Private Sub SR4b_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR4b.TextChanged
        If Not isFirstPostBack Then Exit Sub
        SR4b.Text = ZhengShu(SR4b.Text, "4")
        EditTextSub(SR4b.Text, "q9", 4, "shuru")
    End Sub

    Private Sub SR4c_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR4c.SelectedIndexChanged
        If isFirstPostBack Then EditTextSub(SR4c.Text, "q8", 4, "shuru")
    End Sub

    Private Sub SR4d_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR4d.Click
        Try
            EditTextSub(ZiTiStr(SR4d), "q2", 4, "shuru")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SR5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR5.CheckedChanged
        If isFirstPostBack Then EditTextSub(If(SR5.Checked, "0", "1"), "q11", 5, "shuru")
    End Sub

    Private Sub SR5a_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR5a.TextChanged
        If isFirstPostBack Then EditTextSub(SR5a.Text, "q1", 5, "shuru")
    End Sub

    Private Sub SR5b_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR5b.TextChanged
        If Not isFirstPostBack Then Exit Sub
        SR5b.Text = ZhengShu(SR5b.Text, "5")
        EditTextSub(SR5b.Text, "q9", 5, "shuru")
    End Sub

    Private Sub SR5c_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR5c.SelectedIndexChanged
        If isFirstPostBack Then EditTextSub(SR5c.Text, "q8", 5, "shuru")
    End Sub

    Private Sub SR5d_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR5d.Click
        Try
            EditTextSub(ZiTiStr(SR5d), "q2", 5, "shuru")
        Catch ex As Exception
        End Try
    End Sub

    ' A picture, as Button15 takes one: under the program folder it is kept where it is, any other
    ' is shrunk into images/. Gives the path to keep, "" when none was picked.
    Function XuanTu() As String
        ' Cleared first so that a cancelled dialog leaves FileName empty and the function returns
        ' "" instead of reusing the previous pick.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
        OpenFileDialog1.ShowDialog()
        Dim NowFilepath As String = Application.StartupPath
        Dim SelectFilepath As String = OpenFileDialog1.FileName
        If SelectFilepath = "" Then Return ""
        ' The separator is part of the prefix, so C:\app2\x.png does not match C:\app. Worked:
        ' StartupPath C:\app and a pick of C:\app\images\a.png compare the first 7 characters,
        ' C:\app\, equal, and return images\a.png from character 8, keeping the picked path's
        ' separator.
        If Strings.Left(SelectFilepath, Len(NowFilepath) + 1) = NowFilepath & IO.Path.DirectorySeparatorChar Then Return Mid(SelectFilepath, Len(NowFilepath) + 2)
        ' Image.FromFile keeps the source file open until the image is disposed, so it is released
        ' only after the smaller copy has been saved.
        Dim yuanTu As Image = Image.FromFile(SelectFilepath)
        Pzz = GetMinPic(yuanTu)
        ' Saved under the picked file's own name, so a picture of the same name already in images/
        ' is replaced; Pzz is a field and is set back to Nothing once the copy is written.
        Pzz.Save(NowFilepath & "/images/" & IO.Path.GetFileName(SelectFilepath))
        yuanTu.Dispose()
        Pzz.Dispose()
        Pzz = Nothing
        ' This branch always returns a forward slash, while the in-folder branch keeps the
        ' separator of the picked path.
        Return "images/" & IO.Path.GetFileName(SelectFilepath)
    End Function

    ' The background picture, into TextBox1.
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim PathStr As String = XuanTu()
            ' A cancelled pick leaves TextBox1 as it was; setting its text raises
            ' TextBox1_TextChanged, which does the saving.
            If PathStr <> "" Then TextBox1.Text = PathStr
        Catch ex As Exception
            ' Errors from loading, shrinking or saving the picture land here, and the message asks
            ' for the draw screen to be closed before retrying.
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ' The pointer picture (B3's tooltip), into T8.
    Private Sub B3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B3.Click
        Try
            Dim PathStr As String = XuanTu()
            ' As in Button1, with T8 receiving the path and T8_TextChanged saving it.
            If PathStr <> "" Then T8.Text = PathStr
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ' The rolling sound, into T17, and played: one from elsewhere is copied into sound/.
    Private Sub B4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B4.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "Wav　文件(*.wav)|*.wav"
            OpenFileDialog1.ShowDialog()
            Dim NowFilepath As String = Application.StartupPath
            Dim SelectFilepath As String = OpenFileDialog1.FileName
            If SelectFilepath = "" Then Exit Sub
            ' The same prefix test as XuanTu: a sound already under the program folder is kept in
            ' place by its relative path.
            If Strings.Left(SelectFilepath, Len(NowFilepath) + 1) = NowFilepath & IO.Path.DirectorySeparatorChar Then
                SelectFilepath = Mid(SelectFilepath, Len(NowFilepath) + 2)
            Else
                ' Copied unchanged, replacing any file of the same name in sound/.
                IO.File.Copy(SelectFilepath, NowFilepath & "/sound/" & IO.Path.GetFileName(SelectFilepath), True)
                SelectFilepath = "sound/" & IO.Path.GetFileName(SelectFilepath)
            End If
            T17.Text = SelectFilepath
            ' T17 is set before playback, so the new path is already saved even if playing fails;
            ' any failure in this handler is swallowed without a message, unlike the picture
            ' buttons.
            PlayFile(SelectFilepath)
        Catch ex As Exception
        End Try
    End Sub

    ' A new prize with the default sound and picture, last in the list, then the list again.
    Private Sub JXAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles JXAdd.Click
        Dim myDBConn As New OleDb.OleDbConnection
        myDBConn.ConnectionString = DB_CnStr()
        myDBConn.Open()
        Dim MyDBCmd As New OleDb.OleDbCommand("insert into jiangxiang(Q1,Q3,Q8,Q9,Q10,Q11) values(?,?,?,?,?,?)", myDBConn)
        ' Values are bound by position and must stay in the order of the column list Q1, Q3, Q8,
        ' Q9, Q10, Q11; Q9 gets the current time as yyyy-MM-dd HH:mm:ss text, which sorts in time
        ' order as a string.
        For Each v As Object In New Object() {"新奖项", "sound/zhong.wav", 9999, Format(Now(), "yyyy-MM-dd HH:mm:ss"), "0", "images/sys/tww.png"}
            MyDBCmd.Parameters.AddWithValue("?", v)
        Next
        MyDBCmd.ExecuteNonQuery()
        myDBConn.Close()
        myDBConn = Nothing
        ' Disposing a child removes it from Panel1.Controls, so walking from the last index down
        ' keeps the remaining indices valid; counting up would skip every other control.
        For xuHao As Integer = Panel1.Controls.Count - 1 To 0 Step -1
            Panel1.Controls(xuHao).Dispose()
        Next
        ' Clear catches anything left after the disposals, so ShowJX starts from an empty panel.
        Panel1.Controls.Clear()
        ' ShowJX rebuilds the list, which now includes the inserted row.
        ShowJX()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    End Sub
End Class
