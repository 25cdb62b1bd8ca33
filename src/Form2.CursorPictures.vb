' Lets the user choose pictures for four buttons, and saves one spin value to the database. Each
' click handler takes the same path. It shows an open-file dialog and turns the chosen file into a
' path relative to the program folder. A file from elsewhere is first shrunk by GetMinPic1 and
' saved into the images folder. The handler then stores that relative path through EditTextSub
' under its own key, q8 to q11, and draws a resized copy on the clicked button. The form-level Pzz
' field is shared by all four handlers as a scratch image.
Imports System.Data.OleDb
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Private Sub T130_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T130.ValueChanged
        ' The update runs only while isFirstPostBack is True; value changes at any other time are
        ' not written to the database.
        If isFirstPostBack Then
            ' Values of 1 or less are raised to 2 before saving, so 0 or 1 is stored as 2.
            If T130.Value <= 1 Then T130.Value = 2
            Dim Ole_Conn As New OleDbConnection
            Dim Ole_Cmd As OleDbCommand
            Ole_Conn.ConnectionString = DB_CnStr()
            Ole_Conn.Open()
            ' OLE DB binds the ? placeholder by position. The value is written as text (CStr), and
            ' only to the row whose q0 is 1.
            Dim sqlstr As String = "update qnbase set [q130]=? where [q0]=1"
            Ole_Cmd = New OleDbCommand(sqlstr, Ole_Conn)
            Ole_Cmd.Parameters.AddWithValue("?", CStr(T130.Value))
            Ole_Cmd.ExecuteNonQuery()
            Ole_Conn.Close()
            Ole_Conn = Nothing
        End If
    End Sub


    Private Sub Button11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button11.Click
        Try
            ' Clearing FileName first means a cancelled dialog leaves it empty, so the check below
            ' returns without changing anything.
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim chengXuMuLu As System.String
            Dim tuPianLuJin As System.String
            chengXuMuLu = Application.StartupPath
            tuPianLuJin = OpenFileDialog1.FileName
            If tuPianLuJin = "" Then Return
            ' Removes the program-folder prefix and the separator after it. With the folder C:\App
            ' and the file C:\App\pics\a.png, tuPianLuJin becomes pics\a.png.
            If Strings.Left(tuPianLuJin, Len(chengXuMuLu) + 1) = chengXuMuLu & IO.Path.DirectorySeparatorChar Then
                tuPianLuJin = Strings.Right(Replace(tuPianLuJin, chengXuMuLu, "", 1, , CompareMethod.Binary), Len(Replace(tuPianLuJin, chengXuMuLu, "", 1, , CompareMethod.Binary)) - 1)
            Else
                ' A file outside the program folder is copied in. It is loaded, reduced by
                ' GetMinPic1 and saved into images under its own file name. The stored path then
                ' becomes the relative images/name form.
                tuPianLuJin = Application.StartupPath & "/images/"
                Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                Pzz = GetMinPic1(yuanTu)
                Pzz.Save(tuPianLuJin & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                ' Both bitmaps are disposed once the copy is saved, and Pzz is set to Nothing, so
                ' the shared field never holds a disposed image.
                yuanTu.Dispose()
                Pzz.Dispose()
                Pzz = Nothing
                tuPianLuJin = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)

            End If
            ' The relative path is what gets stored, under key q8; both branches above arrive here
            ' with the same form.
            Call EditTextSub(tuPianLuJin, "q8", 1)
            Try
                ' The preview is reloaded from the stored relative path. This inner Try ignores
                ' load failures, so a bad preview raises no error after the path is already saved.
                Dim img As Image = Image.FromFile(Application.StartupPath & "/" & tuPianLuJin)
                ' The image is scaled 2 pixels smaller than the button each way; a 100x40 button
                ' gets a 98x38 image. The source is disposed right after copying so its file is
                ' not held open.
                Dim sm As Bitmap = New Bitmap(img, Button11.Width - 2, Button11.Height - 2)
                img.Dispose()
                Button11.Image = sm
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ' Any other failure shows the error text, a fixed note asking the user to close the
            ' draw screen and try again, and then LianXi.
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as Button11_Click, but the path is stored under q9 and the preview goes on
    ''' Button16.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button16.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim chengXuMuLu As System.String
            Dim tuPianLuJin As System.String
            chengXuMuLu = Application.StartupPath
            tuPianLuJin = OpenFileDialog1.FileName
            If tuPianLuJin = "" Then Return
            If Strings.Left(tuPianLuJin, Len(chengXuMuLu) + 1) = chengXuMuLu & IO.Path.DirectorySeparatorChar Then
                tuPianLuJin = Strings.Right(Replace(tuPianLuJin, chengXuMuLu, "", 1, , CompareMethod.Binary), Len(Replace(tuPianLuJin, chengXuMuLu, "", 1, , CompareMethod.Binary)) - 1)
            Else
                tuPianLuJin = Application.StartupPath & "/images/"
                Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                Pzz = GetMinPic1(yuanTu)
                Pzz.Save(tuPianLuJin & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                yuanTu.Dispose()
                Pzz.Dispose()
                Pzz = Nothing
                tuPianLuJin = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
            End If
            ' Key q9 ties this picture to Button16; using another handler's key would overwrite
            ' that button's stored path.
            Call EditTextSub(tuPianLuJin, "q9", 1)
            Try
                Dim img As Image = Image.FromFile(Application.StartupPath & "/" & tuPianLuJin)
                Dim sm As Bitmap = New Bitmap(img, Button16.Width - 2, Button16.Height - 2)
                img.Dispose()
                Button16.Image = sm
            Catch ex As Exception
            End Try
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as Button11_Click, but the path is stored under q10 and the preview goes on
    ''' Button20.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button20.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim chengXuMuLu As System.String
            Dim tuPianLuJin As System.String
            chengXuMuLu = Application.StartupPath
            tuPianLuJin = OpenFileDialog1.FileName
            If tuPianLuJin = "" Then Return
            If Strings.Left(tuPianLuJin, Len(chengXuMuLu) + 1) = chengXuMuLu & IO.Path.DirectorySeparatorChar Then
                tuPianLuJin = Strings.Right(Replace(tuPianLuJin, chengXuMuLu, "", 1, , CompareMethod.Binary), Len(Replace(tuPianLuJin, chengXuMuLu, "", 1, , CompareMethod.Binary)) - 1)
            Else
                tuPianLuJin = Application.StartupPath & "/images/"
                Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                Pzz = GetMinPic1(yuanTu)
                Pzz.Save(tuPianLuJin & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                yuanTu.Dispose()
                Pzz.Dispose()
                Pzz = Nothing
                tuPianLuJin = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
            End If
            ' Key q10 belongs to Button20 alone.
            Call EditTextSub(tuPianLuJin, "q10", 1)
            Try
                Dim img As Image = Image.FromFile(Application.StartupPath & "/" & tuPianLuJin)
                Dim sm As Bitmap = New Bitmap(img, Button20.Width - 2, Button20.Height - 2)
                img.Dispose()
                Button20.Image = sm
            Catch ex As Exception
            End Try
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as Button11_Click, but the path is stored under q11 and the preview goes on
    ''' Button22.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button22.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim chengXuMuLu As System.String
            Dim tuPianLuJin As System.String
            chengXuMuLu = Application.StartupPath
            tuPianLuJin = OpenFileDialog1.FileName
            If tuPianLuJin = "" Then Return
            If Strings.Left(tuPianLuJin, Len(chengXuMuLu) + 1) = chengXuMuLu & IO.Path.DirectorySeparatorChar Then
                tuPianLuJin = Strings.Right(Replace(tuPianLuJin, chengXuMuLu, "", 1, , CompareMethod.Binary), Len(Replace(tuPianLuJin, chengXuMuLu, "", 1, , CompareMethod.Binary)) - 1)
            Else
                tuPianLuJin = Application.StartupPath & "/images/"
                Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                Pzz = GetMinPic1(yuanTu)
                Pzz.Save(tuPianLuJin & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                yuanTu.Dispose()
                Pzz.Dispose()
                Pzz = Nothing
                tuPianLuJin = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
            End If
            ' Key q11 belongs to Button22 alone.
            Call EditTextSub(tuPianLuJin, "q11", 1)
            Try
                Dim img As Image = Image.FromFile(Application.StartupPath & "/" & tuPianLuJin)
                ' The preview size follows Button22's current size, so a resized button gets a
                ' matching image on the next pick.
                Dim sm As Bitmap = New Bitmap(img, Button22.Width - 2, Button22.Height - 2)
                img.Dispose()
                Button22.Image = sm
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ' Errors from the dialog, the copy or EditTextSub all reach this message; preview
            ' errors are already caught by the inner Try.
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub
End Class
