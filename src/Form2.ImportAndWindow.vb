' Lets the user pick picture and sound files for three settings, bulk-import prize entries from a
' text list or an image folder, save three other settings, and minimise, close or drag the window.
' A picked file that lies outside StartupPath is first copied in, with pictures scaled by
' GetMinPic or GetMinPic1, so that only paths relative to the program folder are passed on. Both
' imports turn each item into a new jiangxiang row through FuZhiShuJi, which clones the prize
' chosen in ComboBox3. They then dispose the prize controls in Panel1 and rebuild them with
' ShowJX. Settings are written to the one qnbase row whose q0 is 1, and only while isFirstPostBack
' is True.
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Image
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Text



Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picture for Button18. A file already under StartupPath stays where it is and is kept as a
    ''' relative path. For example, StartupPath C:\App and a pick of C:\App\images\a.png give
    ''' images\a.png. Any other file is scaled by GetMinPic1, saved into images under its own name,
    ''' and referred to as images/&lt;name&gt;.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim sAPP As String = Application.StartupPath
            Dim sImg As String = OpenFileDialog1.FileName
            If sImg <> "" Then
                ' The prefix test includes the separator, so a file in a sibling folder such as
                ' C:\App2 is not treated as inside C:\App.
                If Microsoft.VisualBasic.Left(sImg, Len(sAPP) + 1) = sAPP & IO.Path.DirectorySeparatorChar Then
                    sImg = Microsoft.VisualBasic.Right(Replace(sImg, sAPP, ""), Len(Replace(sImg, sAPP, "")) - 1)
                Else
                    sImg = Application.StartupPath + "/images/"
                    ' Pzz is a form-level field. It is disposed and set to Nothing right after the
                    ' save, so no scaled image stays held between picks.
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    Pzz = GetMinPic1(yuanTu)
                    Pzz.Save(sImg & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    sImg = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
                ' EditTextSub runs before the preview is built, so a preview that fails to load,
                ' swallowed by the inner Catch, does not undo it.
                EditTextSub(sImg, "q135", 1)

                Try
                    Dim Img As Image = Image.FromFile(Application.StartupPath + "/" + sImg)
                    ' The preview is read back from the stored relative path, not from the picked
                    ' file, and drawn 2 pixels smaller than the button in each direction.
                    Dim bmp As Bitmap = New Bitmap(Img, Button18.Width - 2, Button18.Height - 2)
                    Img.Dispose()
                    Button18.Image = bmp
                Catch ex As Exception

                End Try

            End If
        Catch ex As Exception
            ' A failure before EditTextSub, such as an unreadable image, shows the message and
            ' passes nothing on.
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub
    ''' <summary>
    ''' Wav counterpart of the picture buttons, using the same relative-path rule. The sound is
    ''' copied unscaled and then handed to PlayFile.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "Wav　文件(*.wav)|*.wav"
            OpenFileDialog1.ShowDialog()
            Dim sAPP As String = Application.StartupPath
            Dim sMus As String = OpenFileDialog1.FileName
            If sMus <> "" Then
                If Microsoft.VisualBasic.Left(sMus, Len(sAPP) + 1) = sAPP & IO.Path.DirectorySeparatorChar Then
                    sMus = Microsoft.VisualBasic.Right(Replace(sMus, sAPP, ""), Len(Replace(sMus, sAPP, "")) - 1)
                Else
                    ' Copy overwrites any file of the same name already in the sound folder. Any
                    ' error in this handler ends in a message and saves nothing.
                    System.IO.File.Copy(sMus, Application.StartupPath + "/sound/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName), True)
                    sMus = "sound/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
                EditTextSub(sMus, "q136", 1)
                PlayFile(sMus)
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as Button18, except that GetMinPic scales the copy and the key passed to
    ''' EditTextSub is q137.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            Dim sAPP As String = Application.StartupPath
            Dim sImg As String = OpenFileDialog1.FileName
            If sImg <> "" Then
                If Microsoft.VisualBasic.Left(sImg, Len(sAPP) + 1) = sAPP & IO.Path.DirectorySeparatorChar Then
                    sImg = Microsoft.VisualBasic.Right(Replace(sImg, sAPP, ""), Len(Replace(sImg, sAPP, "")) - 1)
                Else
                    sImg = Application.StartupPath + "/images/"
                    Dim yuanTu As Image = Image.FromFile(OpenFileDialog1.FileName)
                    Pzz = GetMinPic(yuanTu)
                    Pzz.Save(sImg & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    yuanTu.Dispose()
                    Pzz.Dispose()
                    Pzz = Nothing
                    sImg = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
                EditTextSub(sImg, "q137", 1)

                Try
                    Dim Img As Image = Image.FromFile(Application.StartupPath + "/" + sImg)
                    Dim bmp As Bitmap = New Bitmap(Img, Button21.Width - 2, Button21.Height - 2)
                    Img.Dispose()
                    Button21.Image = bmp
                Catch ex As Exception

                End Try

            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub
    ''' <summary>
    ''' The value is raised to at least 1 and stored as text in q138. OleDb binds ? placeholders by
    ''' position, so the parameter name is only a label.
    ''' </summary>
    Private Sub T138_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T138.ValueChanged
        If isFirstPostBack = True Then
            If T138.Value <= 0 Then T138.Value = 1
            Dim sqlcon As OleDbConnection = New OleDbConnection
            sqlcon.ConnectionString = DB_CnStr()
            sqlcon.Open()
            Dim cmd As OleDbCommand = New OleDbCommand
            Dim Sql As String = "update qnbase set [q138]=? where [q0]=1"
            cmd = New OleDbCommand(Sql, sqlcon)
            cmd.Parameters.AddWithValue("q138", CStr(T138.Value))
            cmd.ExecuteNonQuery()
            sqlcon.Close()
            sqlcon = Nothing
        End If
    End Sub
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Panel6.Visible = True
    End Sub
    ''' <summary>
    ''' Closing Panel6 also hands focus back to the form.
    ''' </summary>
    Private Sub Panel9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel9.Click
        Panel6.Visible = False : Me.Focus()
    End Sub
    Private Sub Panel9_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel9.Paint
    End Sub
    Private Sub B2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B2.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "TextDocument(*.txt)|*.txt"
        OpenFileDialog1.ShowDialog()
        Dim LuJin As String = OpenFileDialog1.FileName
        ' A cancelled dialog leaves FileName empty, so nothing is imported and Panel1 is left as
        ' it is.
        If LuJin <> "" Then
            HM7.Text = LuJin
            Panel1.Visible = True
            ProgressBar1.Value = 0
            DaoRu()
            ' Children are disposed from the last index down. Disposing a child removes it from
            ' the collection, so counting up would skip every other control. ShowJX then rebuilds
            ' the panel from the updated table.
            For xuHao As Integer = Panel1.Controls.Count - 1 To 0 Step -1
                Panel1.Controls(xuHao).Dispose()
            Next
            Panel1.Controls.Clear()
            ShowJX()
            Panel6.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Reads the list named in HM7.Text as GB2312 text, one entry per CRLF-separated line. Each
    ''' entry is inserted through FuZhiShuJi with the default sound and image.
    ''' </summary>
    Sub DaoRu()
        If HM7.Text <> "" Then
            Dim scontent As String
            Dim samArray() As Object
            Dim iLoop As Integer
            Dim iLoop2 As Integer
            Try
                iLoop = 0
                iLoop2 = 0
                scontent = My.Computer.FileSystem.ReadAllText(HM7.Text, Encoding.GetEncoding("GB2312"))
                samArray = Split(scontent, vbCrLf)
                ' The array is sized to the line count and then compacted. Each non-blank line
                ' goes to the next free slot, iLoop2, and each blank line shrinks the array by
                ' one. For lines A, "", B the size starts at 3, A goes to slot 0, the array
                ' shrinks to 2, and B goes to slot 1, giving [A, B]. Whitespace-only lines count
                ' as blank, but kept lines are not trimmed. A file with LF-only line ends becomes
                ' a single entry, and an empty file leaves a zero-length array and reports 0.
                ReDim Preserve ChouJiangHaoMaArr(UBound(samArray))
                For iLoop = 0 To UBound(samArray)
                    If Trim(samArray(iLoop)) <> "" Then
                        ChouJiangHaoMaArr(iLoop2) = samArray(iLoop)
                        iLoop2 += 1
                    Else
                        ReDim Preserve ChouJiangHaoMaArr(UBound(ChouJiangHaoMaArr) - 1)
                    End If
                Next
            Catch ex As Exception
                ' A list that cannot be read imports nothing.
                MsgBox(ex.Message & vbCrLf & vbCrLf & LianXi)
                Exit Sub
            End Try
            ' Maximum is set before the loop, so the increments never pass it. DoEvents lets the
            ' bar and label repaint during a long import. An insert error is not caught here and
            ' stops the import part-way through.
            ProgressBar1.Maximum = ChouJiangHaoMaArr.Length
            For iLoop = 0 To UBound(ChouJiangHaoMaArr)
                FuZhiShuJi(ChouJiangHaoMaArr(iLoop), "sound\zhong.wav", "images\sys\tww.png")
                ProgressBar1.Value = ProgressBar1.Value + 1 : Application.DoEvents()
                Label10.Text = "正在导入" & ProgressBar1.Value & "/" & ProgressBar1.Maximum
            Next
            Panel7.Visible = False
            ' The count is the length of the compacted array, that is, the number of non-blank
            ' lines.
            MsgBox("恭喜，共成功导入" & UBound(ChouJiangHaoMaArr) + 1 & "条奖项")
        Else
            MsgBox("请正确选择分类名单文件" & vbCrLf & vbCrLf & LianXi)
        End If
    End Sub
    ''' <summary>
    ''' Inserts one jiangxiang row as a copy of the row whose Q0 equals ComboBox3.SelectedValue. Q2,
    ''' Q4 to Q8 and Q10 come from that row, and Q1, Q3 and Q11 come from the arguments. Q9 is set
    ''' to the current time as yyyy-MM-dd HH:mm:ss. If no row matches, nothing is inserted and no
    ''' error is raised.
    ''' </summary>
    Sub FuZhiShuJi(ByVal sName As String, ByVal sMus As String, ByVal sImg As String)
        Dim sqlcon As OleDbConnection = New OleDbConnection
        sqlcon.ConnectionString = DB_CnStr()
        sqlcon.Open()
        Dim cmd As OleDbCommand = New OleDbCommand
        Dim Sql As String = "INSERT INTO jiangxiang(Q1,Q2,Q3,Q4,Q5,Q6,Q7,Q8,Q9,Q10,Q11) SELECT ?,Q2,?,Q4,Q5,Q6,Q7,Q8,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "',Q10,? FROM jiangxiang WHERE Q0=" & ComboBox3.SelectedValue & " "
        cmd = New OleDbCommand(Sql, sqlcon)
        ' Parameters are added in the order of the three ? marks, as OleDb requires: name, then
        ' sound, then image. A Nothing argument becomes an empty string.
        cmd.Parameters.AddWithValue("Q1", If(sName, ""))
        cmd.Parameters.AddWithValue("Q3", If(sMus, ""))
        cmd.Parameters.AddWithValue("Q11", If(sImg, ""))
        ' The connection is closed even when the insert fails, and the error then passes to the
        ' caller.
        Try
            cmd.ExecuteNonQuery()
        Finally
            sqlcon.Close()
        End Try
        sqlcon = Nothing
    End Sub
    Private Sub ZuiXiaoHua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub ZuiXiaoHua_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.MouseHover
        Try
            ' This relative path is resolved against the current directory, not StartupPath. A
            ' missing file leaves the old image in place; else the image it replaces is disposed.
            Dim jiuTu As Image = ZuiXiaoHua.BackgroundImage
            ZuiXiaoHua.BackgroundImage = Image.FromFile("images/sys/zuixiao_bg.png")
            If jiuTu IsNot Nothing Then jiuTu.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ZuiXiaoHua_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.MouseLeave
        Try
            Dim jiuTu As Image = ZuiXiaoHua.BackgroundImage
            ZuiXiaoHua.BackgroundImage = Image.FromFile("images/sys/zuixiao.png")
            If jiuTu IsNot Nothing Then jiuTu.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ZuiXiaoHua_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ZuiXiaoHua.MouseUp
    End Sub
    Private Sub ZuiXiaoHua_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ZuiXiaoHua.Paint
    End Sub
    Private Sub GuanBi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuanBi.Click
        Me.Close()
    End Sub
    Private Sub GuanBi_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuanBi.MouseHover
        Try
            ' Same order as the minimise button: the new image is loaded before the old one is
            ' disposed, so a failed load keeps a usable image.
            Dim jiuTu As Image = GuanBi.BackgroundImage
            GuanBi.BackgroundImage = Image.FromFile("images/sys/guanbi_bg.png")
            If jiuTu IsNot Nothing Then jiuTu.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub GuanBi_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuanBi.MouseLeave
        Try
            Dim jiuTu As Image = GuanBi.BackgroundImage
            GuanBi.BackgroundImage = Image.FromFile("images/sys/guanbi.png")
            If jiuTu IsNot Nothing Then jiuTu.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' While dragging, the form is moved so that the grab point stays under the cursor. For
    ''' example, oPointClicked (10,5) and a cursor at screen (300,200) put the form at (290,195).
    ''' </summary>
    Private Sub Form2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If bFormDragging Then
            Dim oPointFormMoveTo As Point = PointToScreen(New Point(e.X, e.Y))
            oPointFormMoveTo.Offset((oPointClicked.X * -1), (oPointClicked.Y * -1))
            Me.Location = oPointFormMoveTo
        End If
    End Sub
    Private Sub Form2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        bFormDragging = False
    End Sub


    ''' <summary>
    ''' The Checked branch shows and the unchecked branch hides each label with its field. Both
    ''' branches must name the same controls, or a control named in only one of them would stay
    ''' shown or stay hidden after toggling.
    ''' </summary>
    Private Sub GJSetBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GJSetBox1.CheckedChanged
        If GJSetBox1.Checked = True Then
            L23.Visible = True : T23.Visible = True
            L24.Visible = True : T24.Visible = True
            L28.Visible = True : T28.Visible = True
            L29.Visible = True : T29.Visible = True

            L6.Visible = True : T6.Visible = True
            L7.Visible = True : T7.Visible = True

            L61.Visible = True : T61.Visible = True
            L62.Visible = True : T62.Visible = True
            L125.Visible = True : T125.Visible = True
            L126.Visible = True : T126.Visible = True

            L50.Visible = True : T50.Visible = True
            L51.Visible = True : T51.Visible = True
            L55.Visible = True : T55.Visible = True
            L56.Visible = True : T56.Visible = True

            L70.Visible = True : T70.Visible = True
            L71.Visible = True : T71.Visible = True

            L65.Visible = True : T65.Visible = True
            L66.Visible = True : T66.Visible = True

            L40.Visible = True : T40.Visible = True
            L41.Visible = True : T41.Visible = True
            L80.Visible = True : T80.Visible = True
            L81.Visible = True : T81.Visible = True

            L86.Visible = True : T86.Visible = True
            L87.Visible = True : T87.Visible = True

            L91.Visible = True : T91.Visible = True
            L92.Visible = True : T92.Visible = True

            L95.Visible = True : T95.Visible = True
            L96.Visible = True : T96.Visible = True
            L101.Visible = True : T101.Visible = True
            L102.Visible = True : T102.Visible = True


            L6.Visible = True : T6.Visible = True
            L7.Visible = True : T7.Visible = True

        Else
            L23.Visible = False : T23.Visible = False
            L24.Visible = False : T24.Visible = False
            L28.Visible = False : T28.Visible = False
            L29.Visible = False : T29.Visible = False

            L6.Visible = False : T6.Visible = False
            L7.Visible = False : T7.Visible = False

            L61.Visible = False : T61.Visible = False
            L62.Visible = False : T62.Visible = False
            L125.Visible = False : T125.Visible = False
            L126.Visible = False : T126.Visible = False

            L50.Visible = False : T50.Visible = False
            L51.Visible = False : T51.Visible = False
            L55.Visible = False : T55.Visible = False
            L56.Visible = False : T56.Visible = False

            L70.Visible = False : T70.Visible = False
            L71.Visible = False : T71.Visible = False

            L65.Visible = False : T65.Visible = False
            L66.Visible = False : T66.Visible = False

            L40.Visible = False : T40.Visible = False
            L41.Visible = False : T41.Visible = False
            L80.Visible = False : T80.Visible = False
            L81.Visible = False : T81.Visible = False

            L86.Visible = False : T86.Visible = False
            L87.Visible = False : T87.Visible = False

            L91.Visible = False : T91.Visible = False
            L92.Visible = False : T92.Visible = False

            L95.Visible = False : T95.Visible = False
            L96.Visible = False : T96.Visible = False
            L101.Visible = False : T101.Visible = False
            L102.Visible = False : T102.Visible = False

            L6.Visible = False : T6.Visible = False
            L7.Visible = False : T7.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Stores the selected text in q144 under the same isFirstPostBack guard as the other settings.
    ''' A Nothing Text is written as an empty string.
    ''' </summary>
    Private Sub T144_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T144.SelectedIndexChanged
        If isFirstPostBack = True Then
            Dim sqlcon As OleDbConnection = New OleDbConnection
            sqlcon.ConnectionString = DB_CnStr()
            sqlcon.Open()
            Dim cmd As OleDbCommand = New OleDbCommand
            Dim Sql As String = "update qnbase set [q144]=? where [q0]=1"
            cmd = New OleDbCommand(Sql, sqlcon)
            cmd.Parameters.AddWithValue("q144", If(Me.T144.Text, ""))
            cmd.ExecuteNonQuery()
            sqlcon.Close()
            sqlcon = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A folder inside StartupPath becomes relative, so C:\App\pics becomes pics, and relative
    ''' paths are later resolved against the current directory. The images\tu destination is refused
    ''' in the listed spellings so the import never reads its own output. Panel1 is rebuilt even
    ''' when nothing was imported, and any error ends the handler without a message.
    ''' </summary>
    Private Sub B3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B3.Click
        Try
            FolderBrowserDialog1.ShowDialog()
            Dim sAPP As String = Application.StartupPath
            Dim LuJin As String = FolderBrowserDialog1.SelectedPath
            If Microsoft.VisualBasic.Left(LuJin, Len(sAPP)) = sAPP Then
                LuJin = Microsoft.VisualBasic.Right(Replace(LuJin, sAPP, ""), Len(Replace(LuJin, sAPP, "")) - 1)
            End If
            If LuJin <> "" And LuJin <> "/images/tu/" And LuJin <> "images/tu/" And LuJin <> "images/tu" And LuJin <> "images\tu" Then
                HM9.Text = LuJin
                Panel7.Visible = True
                ProgressBar1.Value = 0
                Label10.Visible = True
                ProgressBar1.Visible = True
                ImgChuShiHua()
            End If
            For xuHao As Integer = Panel1.Controls.Count - 1 To 0 Step -1
                Panel1.Controls(xuHao).Dispose()
            Next
            Panel1.Controls.Clear()
            ShowJX()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies every picture under the folder in HM9.Text, scaled, into images\tu, keeping the
    ''' subfolder layout. Each copy becomes a prize row named after the file.
    ''' </summary>
    Sub ImgChuShiHua()
        Dim myDirs() As String = New String(0) {}
        Dim x As Integer = 1
        Dim i As Integer = 0
        Dim myImgNum As Integer = 0
        myDirs(0) = HM9.Text
DoAgain:
        ' Directories are collected breadth-first. Each pass appends the subfolders of myDirs(i),
        ' and the GoTo repeats until i passes the last entry. For a root holding A and B, where A
        ' holds C, the list is root, A, B, C.
        For Each dir As String In System.IO.Directory.GetDirectories(myDirs(i))
            ReDim Preserve myDirs(x)
            myDirs(x) = dir
            x = x + 1
        Next
        i = i + 1
        If myDirs.GetUpperBound(0) >= i Then GoTo DoAgain
        ' The first pass only counts pictures. The ProgressBar throws if Value exceeds Maximum, so
        ' the total must be known before any import starts.
        For Each path As String In myDirs
            Dim fls As String() = System.IO.Directory.GetFiles(path)
            For Each fl As String In fls
                Try
                    Dim fi As New System.IO.FileInfo(fl)
                    If fi.Exists Then
                        Dim ff As String = LCase(fi.Name)
                        ' The type is judged by the last three letters of the lower-cased name, or
                        ' the last four for jpeg.
                        If Microsoft.VisualBasic.Right(ff, 3) = "jpg" Or Microsoft.VisualBasic.Right(ff, 3) = "gif" Or Microsoft.VisualBasic.Right(ff, 3) = "bmp" Or Microsoft.VisualBasic.Right(ff, 3) = "png" Or Microsoft.VisualBasic.Right(ff, 4) = "jpeg" Then
                            myImgNum = myImgNum + 1
                        End If
                    End If
                Catch ex As Exception
                End Try
            Next
        Next
        ProgressBar1.Maximum = myImgNum
        For Each path As String In myDirs
            Dim fls As String() = System.IO.Directory.GetFiles(path)
            For Each fl As String In fls
                Try
                    Dim fi As New System.IO.FileInfo(fl)
                    If fi.Exists Then
                        Dim ff As String = LCase(fi.Name)
                        If Microsoft.VisualBasic.Right(ff, 3) = "jpg" Or Microsoft.VisualBasic.Right(ff, 3) = "gif" Or Microsoft.VisualBasic.Right(ff, 3) = "bmp" Or Microsoft.VisualBasic.Right(ff, 3) = "png" Or Microsoft.VisualBasic.Right(ff, 4) = "jpeg" Then
                            Try
                                Dim yuanTu As Image = Image.FromFile(fl)
                                Pzz = GetMinPic(yuanTu)
                                ' The save folder is the file's path below HM9.Text without its
                                ' name. For HM9.Text pics and the file pics\A\x.jpg, Mid from
                                ' position 6 gives A\x.jpg, and dropping x.jpg leaves A\. A file
                                ' directly in pics gives an empty part and is saved straight into
                                ' images\tu.
                                Dim sSaveFile As String = Application.StartupPath + "/images/tu/" & Microsoft.VisualBasic.Left(Mid(fl, Microsoft.VisualBasic.Len(HM9.Text) + 2), Microsoft.VisualBasic.Len(Mid(fl, Microsoft.VisualBasic.Len(HM9.Text) + 2)) - Microsoft.VisualBasic.Len(fi.Name))
                                System.IO.Directory.CreateDirectory(sSaveFile)
                                Pzz.Save(sSaveFile & fi.Name)
                                Pzz.Dispose()
                                yuanTu.Dispose()
                                ' A full collection runs after each picture so that large bitmaps
                                ' do not pile up during a long import.
                                System.GC.Collect()
                            Catch ex As Exception
                                ' A failed copy shows its message and the file is skipped, so no
                                ' row points at a copy that was never made.
                                MsgBox(ex.Message)
                                Continue For
                            End Try
                            ' The stored path starts with a slash and matches the save location,
                            ' for example /images/tu/A\x.jpg.
                            Dim sImg As String = "/images/tu/" & Microsoft.VisualBasic.Left(Mid(fl, Microsoft.VisualBasic.Len(HM9.Text) + 2), Microsoft.VisualBasic.Len(Mid(fl, Microsoft.VisualBasic.Len(HM9.Text) + 2)) - Microsoft.VisualBasic.Len(fi.Name)) & fi.Name
                            Dim sName As String
                            ' The prize name is the file name without its extension: x.jpg gives x
                            ' and y.jpeg gives y.
                            If Microsoft.VisualBasic.Right(ff, 4) = "jpeg" Then
                                sName = Microsoft.VisualBasic.Left(fi.Name, Microsoft.VisualBasic.Len(fi.Name) - 5)
                            Else
                                sName = Microsoft.VisualBasic.Left(fi.Name, Microsoft.VisualBasic.Len(fi.Name) - 4)
                            End If
                            FuZhiShuJi(sName, "sound\zhong.wav", sImg)
                            ProgressBar1.Value = ProgressBar1.Value + 1
                            Label10.Text = "已导入" & ProgressBar1.Value & "张/共" & ProgressBar1.Maximum & "张"
                            Application.DoEvents()
                        End If
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
                End Try
            Next
        Next
        ' The reported total is the count from the first pass, so it includes any picture skipped
        ' above.
        MsgBox("恭喜，共成功导入" & myImgNum & "张图片")
        Panel7.Visible = False
        Panel6.Visible = False
    End Sub

    ''' <summary>
    ''' The value is raised to at least 2 before it is stored as text in q129.
    ''' </summary>
    Private Sub T129_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T129.ValueChanged
        If isFirstPostBack = True Then
            If T129.Value <= 1 Then T129.Value = 2
            Dim sqlcon As OleDbConnection = New OleDbConnection
            sqlcon.ConnectionString = DB_CnStr()
            sqlcon.Open()
            Dim cmd As OleDbCommand = New OleDbCommand
            Dim Sql As String = "update qnbase set [q129]=? where [q0]=1"
            cmd = New OleDbCommand(Sql, sqlcon)
            cmd.Parameters.AddWithValue("q129", CStr(T129.Value))
            cmd.ExecuteNonQuery()
            sqlcon.Close()
            sqlcon = Nothing
        End If
    End Sub
End Class
