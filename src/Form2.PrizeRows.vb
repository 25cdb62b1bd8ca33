' Event handlers for the prize settings form: they resize and copy picked images, link sound
' files, and write each prize row's fields back to the jiangxiang and qnbase tables through OleDb.
' Each handler opens and closes its own connection, so no connection is shared between calls.
' Handlers for generated controls find their database row from the control's name, where the part
' after "_" is the row's q0 key. Numeric edits are checked and corrected before saving. Some
' handlers then redraw Panel1 through ShowJX or ShowJXGL, or update a matching JX4 control.
Imports System.IO
Imports System.Data.OleDb
Imports System.Management

Partial Public Class Form2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Scales the longer side down to Int_SmallSize and keeps the aspect ratio. For example, with a
    ''' limit of 200, an 800x600 image becomes 200x150. An image that already fits is returned as
    ''' the same object, not a copy. VB "/" divides as floating point, and assigning to Integer
    ''' rounds the result.
    ''' </summary>
    Private Function GetMinPic(ByVal MaxPic As Image) As Image
        If Not (MaxPic.Height > Int_SmallSize Or MaxPic.Width > Int_SmallSize) Then
            Return MaxPic
        End If
        Dim Int_Width As Integer
        Dim Int_Height As Integer
        If MaxPic.Height > MaxPic.Width Then
            Int_Width = MaxPic.Width / (MaxPic.Height / Int_SmallSize)
            Int_Height = Int_SmallSize
        Else
            Int_Width = Int_SmallSize
            Int_Height = MaxPic.Height / (MaxPic.Width / Int_SmallSize)
        End If
        Return New Bitmap(MaxPic, New Size(Int_Width, Int_Height))
    End Function
    ''' <summary>
    ''' Works the same way as GetMinPic but uses the Int_SmallSize1 limit.
    ''' </summary>
    Private Function GetMinPic1(ByVal MaxPic As Image) As Image
        If Not (MaxPic.Height > Int_SmallSize1 Or MaxPic.Width > Int_SmallSize1) Then
            Return MaxPic
        End If
        Dim Int_Width As Integer
        Dim Int_Height As Integer
        If MaxPic.Height > MaxPic.Width Then
            Int_Width = MaxPic.Width / (MaxPic.Height / Int_SmallSize1)
            Int_Height = Int_SmallSize1
        Else
            Int_Width = Int_SmallSize1
            Int_Height = MaxPic.Height / (MaxPic.Width / Int_SmallSize1)
        End If
        Return New Bitmap(MaxPic, New Size(Int_Width, Int_Height))
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Clearing FileName first means a cancelled dialog leaves an empty string, which the
            ' check below uses to leave the method.
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()

            Dim StartPath = Application.StartupPath
            Dim PathStr As String = OpenFileDialog1.FileName
            If PathStr = "" Then Exit Sub
            ' A file under the startup folder is stored as a relative path. The startup path and
            ' the separator after it are removed, so "<startup>\images\a.png" becomes
            ' "images\a.png".
            If Strings.Left(PathStr, Len(StartPath) + 1) = StartPath & IO.Path.DirectorySeparatorChar Then
                PathStr = Strings.Right(Replace(PathStr, StartPath, ""), Len(Replace(PathStr, StartPath, "")) - 1)
            Else
                ' A file from anywhere else is shrunk and saved into the images folder under the
                ' startup folder, and that relative path is stored. An existing file there with
                ' the same name is overwritten.
                PathStr = Application.StartupPath & "/images/"
                Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                Pzz = GetMinPic(yuanTu)
                Pzz.Save(PathStr & Path.GetFileName(OpenFileDialog1.FileName))
                yuanTu.Dispose()
                Pzz.Dispose()

                Pzz = Nothing
                PathStr = "images/" & Path.GetFileName(OpenFileDialog1.FileName)
            End If
            ' Writes the path into column q1 of qnbase row q0 = 1.
            EditTextSub(PathStr, "q1", 1)
            Try
                ' The loaded file is copied to a bitmap 2 pixels smaller than the button and then
                ' disposed, so the button never holds the file open. If loading fails, the inner
                ' Catch does nothing, and the saved path stays in the database.
                Dim img As Image = Image.FromFile(Application.StartupPath & "/" & PathStr)
                Dim copyimage As Image = New Bitmap(img, Button1.Width - 2, Button1.Height - 2)
                img.Dispose()

                Button1.Image = copyimage
            Catch ex As Exception

            End Try
        Catch ex As Exception
            ' Any other failure shows the error and asks the user to close the draw screen and try
            ' again.
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Sets one column, named by IdStr, of the qnbase row whose q0 equals IdInt. The column name is
    ''' placed in the SQL text. The value goes in as a positional "?" parameter, and Nothing is
    ''' stored as an empty string. Finally closes the connection even when the update throws.
    ''' </summary>
    Sub EditTextSub(ByVal NameStr As String, ByVal IdStr As String, ByVal IdInt As Integer)
        Dim OleCn As New System.Data.OleDb.OleDbConnection
        OleCn.ConnectionString = DB_CnStr()

        OleCn.Open()
        Dim YSCm As System.Data.OleDb.OleDbCommand
        YSCm = New System.Data.OleDb.OleDbCommand("update qnbase set [" & IdStr & "]=? where [q0]=" & IdInt, OleCn)
        YSCm.Parameters.AddWithValue("@NameStr", If(NameStr, ""))
        Try
            YSCm.ExecuteNonQuery()
        Finally
            OleCn.Close()
        End Try
        OleCn = Nothing
    End Sub

    Private Sub JX1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The sender's name must contain "_" followed by the row key. For example, "JX1_3" updates
        ' row q0 = 3. A name without "_" makes words(1) throw.
        Dim words() = Split(sender.name, "_")
        Dim OleCn As New System.Data.OleDb.OleDbConnection
        OleCn.ConnectionString = DB_CnStr()
        OleCn.Open()
        Dim YSCm As System.Data.OleDb.OleDbCommand


        YSCm = New System.Data.OleDb.OleDbCommand("update jiangxiang set [q1]=? where [q0]=" & words(1) & "", OleCn)
        YSCm.Parameters.AddWithValue("@q1", If(CStr(sender.text), ""))
        YSCm.ExecuteNonQuery()


        OleCn.Close()
        OleCn = Nothing
    End Sub
    Private Sub JX1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' F10 in a prize field reveals Panel3.
        If e.KeyCode = Keys.F10 Then
            Panel3.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Shows the Q7 value of the prize row selected in ComboBox1 in ComboBox2. It shows an empty
    ''' text when Q7 is null or no row matches. The blank entry added by KuaiJieJian has the value
    ''' "0", so it clears ComboBox2 unless a stored row also has Q0 = 0.
    ''' </summary>
    Sub KuaiJieJianShow()
        Dim OleCn As New System.Data.OleDb.OleDbConnection
        OleCn.ConnectionString = DB_CnStr()
        OleCn.Open()
        Dim YSCm As System.Data.OleDb.OleDbCommand
        YSCm = New System.Data.OleDb.OleDbCommand("select * from jiangxiang where Q0=" & ComboBox1.SelectedValue & "", OleCn)
        Dim YSRe As System.Data.OleDb.OleDbDataReader = YSCm.ExecuteReader()


        If YSRe.Read() = True Then
            If IsDBNull(YSRe("Q7")) Then
                ComboBox2.Text = ""
            Else
                ComboBox2.Text = YSRe("Q7")
            End If
        Else
            ComboBox2.Text = ""
        End If


        YSRe.Close()
        OleCn.Close()
        OleCn = Nothing
    End Sub


    ''' <summary>
    ''' Binds ComboBox1 to every prize's Q0/Q1 pair in ascending Q0 order. It puts a blank entry
    ''' with value "0" at index 0 so that "no prize" can be chosen.
    ''' </summary>
    Sub KuaiJieJian()
        Dim OleCn As New System.Data.OleDb.OleDbConnection
        Dim OleDA As System.Data.OleDb.OleDbDataAdapter
        Dim OleDR As System.Data.DataRow
        Dim OleDS As New System.Data.DataSet
        OleCn.ConnectionString = DB_CnStr()
        OleCn.Open()
        Dim YSCm As System.Data.OleDb.OleDbCommand
        YSCm = New System.Data.OleDb.OleDbCommand
        YSCm.Connection = OleCn
        YSCm.CommandText = "select Q0,Q1 from jiangxiang order by Q0 asc"
        OleDA = New System.Data.OleDb.OleDbDataAdapter(YSCm)
        OleDA.Fill(OleDS, "shuju")
        Dim OleDT As System.Data.DataTable = OleDS.Tables(0)


        OleDR = OleDT.NewRow

        OleDR("Q0") = "0"
        OleDR("Q1") = ""

        OleDT.Rows.InsertAt(OleDR, 0)
        ComboBox1.DataSource = OleDT
        ComboBox1.DisplayMember = "Q1"

        ComboBox1.ValueMember = "Q0"
        OleCn.Close()
        OleCn = Nothing
        ' The flag is set only after the data source and both members are assigned. ComboBox2 is
        ' then refreshed for the current selection.
        KuaiJieJianBoolean = True
        KuaiJieJianShow()
    End Sub

    Private Sub JX2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Nothing is saved unless isFirstPostBack is True. JX2Str, saved on GotFocus, makes the
        ' handler save only when the text has actually changed.
        If isFirstPostBack = False Then Exit Sub
        If JX2Str <> sender.text Then
            Dim words() = Split(sender.name, "_")
            Dim OleCn As New System.Data.OleDb.OleDbConnection
            OleCn.ConnectionString = DB_CnStr()
            OleCn.Open()
            Dim YSCm As System.Data.OleDb.OleDbCommand
            Dim shuZhi As Integer
            If IsDBNull(sender.text) Then
                shuZhi = 1
                sender.text = 1
            ElseIf IsNumeric(sender.text) = False OrElse Math.Abs(CDbl(sender.text)) >= Integer.MaxValue Then
                shuZhi = 1
                sender.text = 1
            ElseIf sender.text < 0 Then
                shuZhi = 1
                sender.text = 1
            Else
                shuZhi = sender.text
            End If


            ' q8 is written as a quoted text literal, unlike q4 and q5.
            YSCm = New System.Data.OleDb.OleDbCommand("update jiangxiang set [q8]='" & shuZhi & "' where [q0]=" & words(1) & "", OleCn)
            YSCm.ExecuteNonQuery()


            OleCn.Close()
            OleCn = Nothing
            ' Panel1 is cleared and rebuilt by ShowJX, which also removes the control that raised
            ' this event.
            Me.Panel1.Controls.Clear()
            Me.ShowJX()
        End If
    End Sub
    Private Sub JX2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        JX2Str = sender.text
    End Sub
    Private Sub JX3_click(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Wav　文件(*.wav)|*.wav"
        OpenFileDialog1.ShowDialog()
        Dim words() = Split(sender.name, "_")
        Dim OleCn As New System.Data.OleDb.OleDbConnection
        OleCn.ConnectionString = DB_CnStr()
        OleCn.Open()
        Dim StartPath = Application.StartupPath
        Dim PathStr As String = OpenFileDialog1.FileName
        ' The sound path is made relative in the same way as in Button1_Click. A file outside the
        ' startup folder keeps its full path and is not copied.
        If Strings.Left(PathStr, Len(StartPath) + 1) = StartPath & IO.Path.DirectorySeparatorChar Then
            PathStr = Strings.Right(Replace(PathStr, StartPath, ""), Len(Replace(PathStr, StartPath, "")) - 1)
        End If
        ' A cancelled dialog leaves PathStr empty, so nothing is saved or played. The connection
        ' is still opened and closed.
        If PathStr <> "" Then
            Dim YSCm As System.Data.OleDb.OleDbCommand
            YSCm = New System.Data.OleDb.OleDbCommand("update jiangxiang set [q3]=? where [q0]=" & words(1) & "", OleCn)
            YSCm.Parameters.AddWithValue("@q3", PathStr)
            YSCm.ExecuteNonQuery()
            PlayFile(PathStr)
        End If
        OleCn.Close()
        OleCn = Nothing

    End Sub


    Private Sub JX4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If isFirstPostBack = False Then Exit Sub

        Dim words() = Split(sender.name, "_")
        Dim OleCn As New System.Data.OleDb.OleDbConnection
        OleCn.ConnectionString = DB_CnStr()
        OleCn.Open()
        Dim YSCm As System.Data.OleDb.OleDbCommand
        Dim shuZhi As Integer
        ' Invalid, negative, or too-large text becomes 0. Valid text is rewritten as its rounded
        ' integer, so "2.6" shows and saves as 3.
        If IsDBNull(sender.text) Then
            shuZhi = 0
            sender.text = 0
        ElseIf IsNumeric(sender.text) = False OrElse Math.Abs(CDbl(sender.text)) >= Integer.MaxValue Then
            shuZhi = 0
            sender.text = 0
        ElseIf sender.text < 0 Then
            shuZhi = 0
            sender.text = 0
        Else
            shuZhi = sender.text
            sender.text = CInt(sender.text)
        End If
        YSCm = New System.Data.OleDb.OleDbCommand("update jiangxiang set [q4]=" & shuZhi & " where [q0]=" & words(1) & "", OleCn)

        YSCm.ExecuteNonQuery()


        OleCn.Close()
        OleCn = Nothing

        ' ShowJXGL runs after every saved change to q4.
        Me.ShowJXGL()


    End Sub
    ''' <summary>
    ''' Unlike JX4, negative numbers are kept and saved in q5. Only non-numeric or too-large text is
    ''' reset to 0.
    ''' </summary>
    Private Sub JX5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If isFirstPostBack = False Then Exit Sub
        Dim words() = Split(sender.name, "_")
        Dim OleCn As New System.Data.OleDb.OleDbConnection
        OleCn.ConnectionString = DB_CnStr()
        OleCn.Open()
        Dim YSCm As System.Data.OleDb.OleDbCommand
        Dim shuZhi As Integer
        If IsDBNull(sender.text) Then
            shuZhi = 0
            sender.text = 0
        ElseIf IsNumeric(sender.text) = False OrElse Math.Abs(CDbl(sender.text)) >= Integer.MaxValue Then
            shuZhi = 0
            sender.text = 0
        Else
            shuZhi = sender.text
            sender.text = CInt(sender.text)
        End If
        YSCm = New System.Data.OleDb.OleDbCommand("update jiangxiang set [q5]=" & shuZhi & " where [q0]=" & words(1) & "", OleCn)
        YSCm.ExecuteNonQuery()
        OleCn.Close()
        OleCn = Nothing
        ' In the "award by probability" mode the value is only saved. In any other mode, q5 is
        ' also copied into the JX4 control with the same row key, for example from JX5_3 to JX4_3.
        If T16.Text = "按概率出奖" Then Exit Sub
        If shuZhi < 0 Then
            ' A negative q5 is shown as "0" in the JX4 box, even though the negative value was
            ' saved.
            Panel1.Controls.Item("JX4_" & words(1)).text = "0"
        Else
            Panel1.Controls.Item("JX4_" & words(1)).text = shuZhi
        End If
    End Sub
End Class
