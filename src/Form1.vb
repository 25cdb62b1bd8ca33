' Runs the main menu window of a lottery drawing program. On load it derives a machine code from
' WMI hardware values and computes the registration code that machine expects. It then compares
' that code with one stored, byte-encoded, in the first row of a password-protected Jet database,
' and switches the window between trial and registered modes. Registering through BKey recomputes
' the expected code, writes the typed code back through edit and sets ZhuCeBool, which the four
' menu buttons read to count trial clicks and raise the registration panel. The remaining handlers
' swap hover images, open links and let the window be dragged by its surface.
Imports System.Data.OleDb
Imports System.Management
Imports System.Security.Cryptography
Imports System.Text

Public Class Form1
    ''' <summary>
    ''' Filled in Form1_Load: chenggong is the salt CDKey puts before KeyStr, and uint1 enters the
    ''' machine-code hash in key().
    ''' </summary>
    Private uint1 As String
    Private xiangmu1 As String
    Private kaifa2 As String
    Private wangcheng1 As String
    Private chenggong As String

    ''' <summary>
    ''' KCDKeyStr holds the expected registration code from CDKey, and KeyStr the byte-encoded
    ''' machine fragments from key(). LianXi is the contact text shown after a failed registration,
    ''' ZhuCeBool the registered state, and JSQInt the count of menu clicks made in trial mode.
    ''' </summary>
    Dim KCDKeyStr As String
    Dim KeyStr As String
    Dim LianXi As String
    Friend ZhuCeBool As Boolean
    Dim JSQInt As Integer

    Public Sub New()
        InitializeComponent()
        ' MouseDown is wired here by hand rather than with Handles; it starts the drag that
        ' Form1_MouseMove and Form1_MouseUp carry on.
        AddHandler Me.MouseDown, AddressOf Form1_MouseDown
    End Sub

    ''' <summary>
    ''' Trims the input, hashes its UTF-16 little-endian bytes with MD5 and returns uppercase hex
    ''' pairs joined by dashes, 47 characters for the 16 bytes. Callers cut pieces out of this text
    ''' by position, so the dashes count in their offsets.
    ''' </summary>
    Public Function funcMD5(ByVal str As String) As String
        Return BitConverter.ToString(CType(CryptoConfig.CreateFromName("MD5"), HashAlgorithm).ComputeHash(New UnicodeEncoding().GetBytes(Trim(str))))
    End Function
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LianXi = "技术支持QQ：10000000 手机：13800000002 固话：010-00000000" & vbCrLf & "网站：www.lottery-soft.example 网店：lottery-shop.example "
        ' wangcheng1 is read before it is assigned, so on the first load it is still Nothing,
        ' which concatenation treats as empty and leaves chenggong built from the literals alone.
        ' chenggong must be ready before QiDong, whose CDKey call uses it.
        xiangmu1 = wangcheng1
        kaifa2 = xiangmu1 & "cyvenex"
        wangcheng1 = kaifa2 & "xiangmu1"
        chenggong = wangcheng1 & "selderen5gaojiBest"

        ' uint1 feeds the hash in key(), so it has to be set before key() runs; changing it, or
        ' the chain above, changes every machine's expected code.
        uint1 = "Cyvenex.com!aAabc123"
        ' key() fills KeyStr, QiDong's CDKey call reads it, and only then does ChuShiHua decide
        ' whether to open the draw screen; in another order CDKey would hash chenggong with an
        ' unset KeyStr.
        key()
        LKey.Visible = True : LCDKey.Visible = True : TKey.Visible = True : TCDKey.Visible = True : BKey.Visible = True : P1.Visible = True : Panel1.Visible = True
        QiDong()
        ChuShiHua()
        If ZhuCeBool = False Then
            Button3.Visible = True
        End If
        ' Item 0 stands for the current screen and item k+1 for AllScreens(k), labelled primary
        ' for k = 0 and numbered by k otherwise, so two monitors give three items. Errors while
        ' listing are ignored, leaving the first item selected.
        Try
            ComboBox1.Items.Add("当前屏幕")
            ComboBox1.SelectedIndex = 0
            For i As Integer = 0 To System.Windows.Forms.Screen.AllScreens.Length - 1
                If i = 0 Then
                    ComboBox1.Items.Add("主屏幕")
                Else
                    ComboBox1.Items.Add("第" & CStr(i) & "分屏幕")
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ' Form1 takes the keyboard as it is shown; the draw screen that ChuShiHua opened takes it
    ' back after that.
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        For Each f As Form In Application.OpenForms
            If TypeOf f Is Form3 Then BeginInvoke(New MethodInvoker(AddressOf f.Focus))
        Next
    End Sub

    '初始化
    Public Sub ChuShiHua()
        Dim MyCnn As OleDbConnection
        Dim MyCmd As OleDbCommand
        Dim MyRead As OleDbDataReader
        MyCnn = New OleDbConnection
        MyCnn.ConnectionString = DB_CnStr()
        MyCnn.Open()
        MyCmd = New OleDbCommand("select * from qnbase where Q0=1", MyCnn)
        MyRead = MyCmd.ExecuteReader
        If MyRead.Read = True Then
            If IsDBNull(MyRead("Q22")) = True Then
                Label1.Text = Label1.Text & "2"
            Else
                If MyRead("Q22") = "0" Then
                    Form3.Show()
                End If
            End If
        End If
        MyRead.Close()
        MyCnn.Close()
        MyCnn = Nothing
    End Sub

    '启动运行
    Public Sub QiDong()
        Dim MyCnn As OleDbConnection
        Dim MyCmd As OleDbCommand
        Dim MyRead As OleDbDataReader
        Dim Str1 As String = ""
        CDKey()
        MyCnn = New OleDbConnection
        MyCnn.ConnectionString = DB_CnStr()
        MyCnn.Open()
        MyCmd = New OleDbCommand("select * from qnbase where Q0=1", MyCnn)
        MyRead = MyCmd.ExecuteReader
        If MyRead.Read = True Then
            If IsDBNull(MyRead("Q19")) = True Then
                Str1 = ""
            Else
                Str1 = JieMi(MyRead("Q19").ToString)
            End If
            If IsDBNull(Str1) = True Then
                Label8.Text = Label8.Text & "-试用版"
                Label10.Text = "您正在使用的是全能水果机抽奖试用版。试用版有限制，只能在前3个奖项中抽取。"
                ZhuCeBool = False
                LKey.Visible = True : LCDKey.Visible = True : TKey.Visible = True : TCDKey.Visible = True : BKey.Visible = True : P1.Visible = True : Panel1.Visible = True
            Else
                If KCDKeyStr = Str1 Then
                    Label8.Text = Label8.Text & "-正式版"
                    Label10.Text = "您正在使用的是全能水果机抽奖正式版。祝您使用愉快。"
                    ZhuCeBool = True
                    LKey.Visible = False : LCDKey.Visible = False : TKey.Visible = False : TCDKey.Visible = False : BKey.Visible = False : P1.Visible = False : Panel1.Visible = False
                Else
                    Label8.Text = Label8.Text & "-试用版"
                    Label10.Text = "您正在使用的是全能水果机抽奖试用版。试用版有限制，只能在前3个奖项中抽取。"
                    ZhuCeBool = False
                    LKey.Visible = True : LCDKey.Visible = True : TKey.Visible = True : TCDKey.Visible = True : BKey.Visible = True : P1.Visible = True : Panel1.Visible = True
                End If
            End If
        End If
        MyRead.Close()
        MyCnn.Close()
        MyCnn = Nothing
    End Sub


    '获取正确的k

    Sub CDKey()
        Dim jm As String
        jm = chenggong & KeyStr
        KCDKeyStr = Mid(funcMD5(jm), 7, 17)
    End Sub

    '获取key
    Sub key()
        Dim jqma As String, jqma2 As String
        Dim jqma3 As String, jqma4 As String
        Dim uint2 As String
        Dim CPU As UInteger
        '获取硬盘序列号
        Try
            Dim Disks As ManagementObjectSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive Where Index = 0")
            For Each moDisk As ManagementObject In Disks.Get()
                CPU = moDisk("signature")
            Next
        Catch
        End Try
        '获取cpu序列号
        Try
            Dim CPUSet As ManagementObjectSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
            jqma3 = "CPU"
            For Each CPUQuery As ManagementObject In CPUSet.Get()
                jqma3 = CPUQuery("ProcessorId")
            Next
        Catch
            jqma3 = ""
        End Try

        '获取网卡序列号
        jqma = ""
        Try
            Dim result As String, objWMIService, colItems, objItem
            result = ""

            objWMIService = GetObject("Winmgmts:")
            colItems = objWMIService.InstancesOf("Win32_NetworkAdapterConfiguration")

            For Each objItem In colItems
                result = result & objItem.macaddress
            Next

            jqma = Strings.Left(result, 17)
        Catch

        End Try

        ' The hash input is "wangcheng", uint1, the signature as decimal digits, a fixed literal
        ' and the processor ID. Its MD5 with the dashes removed is 32 hex characters, and
        ' characters 7 through 23 of that become the 17-character machine code.
        uint2 = "wangcheng" & uint1
        jqma2 = uint2
        jqma2 = jqma2 & CPU & "PanSGJ5.0best" & jqma3
        jqma4 = Replace(funcMD5(jqma2), "-", "")
        jqma4 = Mid(jqma4, 7, 17)
        '展示机器码
        TKey.Text = jqma4
        ' KeyStr joins three overlapping slices of the machine code, characters 2–8, 7–16 and
        ' 10–16, each turned by JiaMi into underscore-separated byte values. The pieces are glued
        ' with no separator, so "AB" followed by "C" would give "65_6667".
        KeyStr = JiaMi(Mid(jqma4, 2, 7)) & "" & JiaMi(Mid(jqma4, 7, 10)) & JiaMi(Mid(jqma4, 10, 7))
    End Sub

    ''' <summary>
    ''' Writes each UTF-8 byte of JM as a decimal number, joined by underscores: "A1" gives "65_49".
    ''' For an empty string the loop is skipped and Left is asked for length -1, which throws, and
    ''' the Catch returns the empty string. JieMi reverses this.
    ''' </summary>
    Function JiaMi(ByVal JM As String)
        Dim JM2 As String = ""
        Try
            Dim b() As Byte
            b = System.Text.Encoding.UTF8.GetBytes(JM)
            For f As Integer = 0 To UBound(b)
                JM2 = JM2 & b(f) & "_"
            Next
            JM2 = Strings.Left(JM2, Len(JM2) - 1)
        Catch

        End Try
        Return JM2
    End Function

    ''' <summary>
    ''' Reverses JiaMi by splitting on underscores, converting each piece to a Byte and decoding the
    ''' bytes as UTF-8, so "65_49" gives "A1". A piece that isn't a number from 0 to 255, including
    ''' the single empty piece from an empty input, throws inside the Try. The result is then the
    ''' empty string, which QiDong treats as unregistered.
    ''' </summary>
    Function JieMi(ByVal JM As String)
        Dim JM2 As String = ""
        Try
            Dim b() As Byte
            Dim ba() As Object = Split(JM, "_")
            ReDim Preserve b(UBound(ba))
            For f As Integer = 0 To UBound(ba)
                b(f) = ba(f)
            Next
            JM2 = System.Text.Encoding.UTF8.GetString(b)
        Catch
        End Try
        Return JM2
    End Function

    '注册
    Private Sub BKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BKey.Click
        CDKey()
        If TCDKey.Text = KCDKeyStr Then
            edit()
            LKey.Visible = False : LCDKey.Visible = False : TKey.Visible = False : TCDKey.Visible = False : BKey.Visible = False : P1.Visible = False : Panel2.Visible = False
            P1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sys/good.png")
            Label8.Text = Replace(Label8.Text, "-试用版", "") & "-正式版"
            Label10.Text = "您正在使用的是全能水果机抽奖正式版。祝您使用愉快。"
            ZhuCeBool = True
            MsgBox("恭喜您注册成功，请尽情使用吧。")
        Else
            P1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sys/delete.png")
            MsgBox("您输入的序列号有误，请联系我们解决。" & vbCrLf & vbCrLf & LianXi)
        End If
    End Sub

    ''' <summary>
    ''' Overwrites Q19 in the row whose Q0 is 1 with the JiaMi form of TCDKey's text; without that
    ''' row the update changes nothing. OleDb binds ? placeholders by position, so the parameter's
    ''' name is ignored and only its order matters.
    ''' </summary>
    Public Sub edit()
        Dim MyCnn As OleDbConnection
        Dim MyCmd As OleDbCommand
        Dim sqlcha As String
        MyCnn = New OleDbConnection
        MyCnn.ConnectionString = DB_CnStr()
        MyCnn.Open()
        MyCmd = New OleDbCommand
        sqlcha = "update qnbase set [q19]=?" & " where [q0]=1"
        MyCmd = New OleDbCommand(sqlcha, MyCnn)
        MyCmd.Parameters.AddWithValue("@q19", JiaMi(TCDKey.Text))
        MyCmd.ExecuteNonQuery()
        MyCnn.Close()
        MyCnn = Nothing
    End Sub

    '数据库连接
    Public Function DB_CnStr() As String
        DB_CnStr = _
          "Provider=Microsoft.Jet.OLEDB.4.0;" & _
          "Data Source=" & Application.StartupPath & "/images/sys/db.mdb" & _
          ";Jet OLEDB:Database Password=" & "YOUR_DB_PASSWORD"
    End Function

    '打开网址: where Process.Start takes no address (Mono), xdg-open opens it.
    Private Sub DaKai(ByVal url As String)
        Try
            Process.Start(url)
        Catch ex As Exception
            Process.Start("xdg-open", url)
        End Try
    End Sub

    ''' <summary>
    ''' Each link label passes a fixed page address to DaKai.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        DaKai("https://www.lottery-soft.example/about.htm")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        DaKai("https://www.lottery-soft.example/show.aspx?id=650")
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        DaKai("http://lottery-shop.example/")
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        DaKai("https://www.lottery-soft.example/")
    End Sub

    ''' <summary>
    ''' Shows the registration panel Panel2 only in trial mode and hides the button that opened it;
    ''' Panel3_Click undoes both.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ZhuCeBool = False Then
            Panel2.Visible = True
            Button3.Visible = False
        End If
    End Sub

    '注册隐藏
    Private Sub Panel3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel3.Click
        Panel2.Visible = False
        Button3.Visible = True
    End Sub

    '窗口最小化
    Private Sub ZuiXiaoHua_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' Copies the file into a new Bitmap and disposes the loaded image, because Image.FromFile
    ''' keeps the file locked while that image lives. A missing or unreadable file is ignored and
    ''' the old background stays. The other hover and leave handlers below work the same way with
    ''' their own files.
    ''' </summary>
    Private Sub ZuiXiaoHua_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.MouseHover
        Try
            Dim tu As Image
            Dim tu2 As Image
            tu = Image.FromFile(Application.StartupPath & "/images/sys/zuixiao_bg.png")
            tu2 = New Bitmap(tu)
            tu.Dispose()
            ZuiXiaoHua.BackgroundImage = tu2
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ZuiXiaoHua_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZuiXiaoHua.MouseLeave
        Try
            Dim tu As Image
            Dim tu2 As Image
            tu = Image.FromFile(Application.StartupPath & "/images/sys/zuixiao.png")
            tu2 = New Bitmap(tu)
            tu.Dispose()
            ZuiXiaoHua.BackgroundImage = tu2
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ZuiXiaoHua_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ZuiXiaoHua.MouseUp
    End Sub

    Private Sub ZuiXiaoHua_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ZuiXiaoHua.Paint

    End Sub

    '关闭程序
    Private Sub GuanBi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GuanBi.Click
        Me.Close()
    End Sub
    '关闭
    Private Sub GuanBi_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles GuanBi.MouseHover
        Try
            Dim tu As Image
            Dim tu2 As Image
            tu = Image.FromFile(Application.StartupPath & "/images/sys/guanbi_bg.png")
            tu2 = New Bitmap(tu)
            tu.Dispose()
            GuanBi.BackgroundImage = tu2
        Catch ex As Exception
        End Try
    End Sub

    '关闭
    Private Sub GuanBi_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GuanBi.MouseLeave
        Try
            Dim tu As Image
            Dim tu2 As Image
            tu = Image.FromFile(Application.StartupPath & "/images/sys/guanbi.png")
            tu2 = New Bitmap(tu)
            tu.Dispose()
            GuanBi.BackgroundImage = tu2
        Catch ex As Exception
        End Try
    End Sub

    '主窗体拖动
    Dim bFormDragging As Boolean = False
    Dim oOriginalRegion As Region = Nothing
    Dim oPointClicked As Point
    Dim Pb_Boole As Boolean = False
    ''' <summary>
    ''' oPointClicked keeps the click position relative to the form. MouseMove converts the cursor
    ''' to screen coordinates and subtracts that position, so the grabbed point stays under the
    ''' cursor: a click at (10, 5) with the cursor at screen (300, 200) puts the form at (290, 195).
    ''' Only mouse events on the form's own surface, not on its child controls, start or end a drag.
    ''' </summary>
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        bFormDragging = True
        oPointClicked = New Point(e.X, e.Y)
    End Sub
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If (bFormDragging) Then
            Dim oNewLocation As Point = Me.PointToScreen(New Point(e.X, e.Y))
            oNewLocation.Offset((oPointClicked.X * -1), (oPointClicked.Y * -1))
            Me.Location = oNewLocation
        End If
    End Sub
    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        bFormDragging = False
    End Sub

    ''' <summary>
    ''' Sets Form4's title before showing it, since the same login form serves both the draw
    ''' settings here and the data view in Pd_Click. In trial mode each menu click raises JSQInt,
    ''' shared by Pa, Pb, Pc and Pd, and from the fifth click on every click shows the registration
    ''' panel. JSQInt is only ever increased in this form.
    ''' </summary>
    Private Sub Pa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pa.Click
        Form4.LTit.Text = "登录抽奖设置"
        Form4.Show()
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            If JSQInt >= 5 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If
        End If
    End Sub

    Private Sub Pa_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pa.MouseHover
        Try
            Dim tu As Image
            Dim tu2 As Image
            tu = Image.FromFile(Application.StartupPath & "/images/sys/a2.png")
            tu2 = New Bitmap(tu)
            tu.Dispose()
            Pa.BackgroundImage = tu2
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Pa_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pa.MouseLeave
        Try
            Dim tu As Image
            Dim tu2 As Image
            tu = Image.FromFile(Application.StartupPath & "/images/sys/a1.png")
            tu2 = New Bitmap(tu)
            tu.Dispose()
            Pa.BackgroundImage = tu2
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens Form3 and counts toward the same trial limit as Pa_Click.
    ''' </summary>
    Private Sub Pb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pb.Click
        Form3.Show()
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            If JSQInt >= 5 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If
        End If
    End Sub
    Private Sub Pb_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pb.MouseHover
        Try
            Dim tu As Image
            Dim tu2 As Image
            tu = Image.FromFile(Application.StartupPath & "/images/sys/b2.png")
            tu2 = New Bitmap(tu)
            tu.Dispose()
            Pb.BackgroundImage = tu2
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Pb_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pb.MouseLeave
        Try
            Dim tu As Image
            Dim tu2 As Image
            tu = Image.FromFile(Application.StartupPath & "/images/sys/b1.png")
            tu2 = New Bitmap(tu)
            tu.Dispose()
            Pb.BackgroundImage = tu2
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens Form7, with the same trial counting as Pa_Click.
    ''' </summary>
    Private Sub Pc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pc.Click
        Form7.Show()
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            If JSQInt >= 5 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If
        End If
    End Sub
    Private Sub Pc_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pc.MouseHover
        Try
            Dim tu As Image
            Dim tu2 As Image
            tu = Image.FromFile(Application.StartupPath & "/images/sys/c2.png")
            tu2 = New Bitmap(tu)
            tu.Dispose()
            Pc.BackgroundImage = tu2
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Pc_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pc.MouseLeave
        Try
            Dim tu As Image
            Dim tu2 As Image
            tu = Image.FromFile(Application.StartupPath & "/images/sys/c1.png")
            tu2 = New Bitmap(tu)
            tu.Dispose()
            Pc.BackgroundImage = tu2
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reuses Form4 under the data-view title, with the same trial counting as Pa_Click.
    ''' </summary>
    Private Sub Pd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pd.Click
        Form4.LTit.Text = "登录查看抽奖数据"
        Form4.Show()
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            If JSQInt >= 5 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If
        End If
    End Sub
    Private Sub Pd_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pd.MouseHover
        Try
            Dim tu As Image
            Dim tu2 As Image
            tu = Image.FromFile(Application.StartupPath & "/images/sys/d2.png")
            tu2 = New Bitmap(tu)
            tu.Dispose()
            Pd.BackgroundImage = tu2
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Pd_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pd.MouseLeave
        Try
            Dim tu As Image
            Dim tu2 As Image
            tu = Image.FromFile(Application.StartupPath & "/images/sys/d1.png")
            tu2 = New Bitmap(tu)
            tu.Dispose()
            Pd.BackgroundImage = tu2
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Opens Form8; Label1 is the label ChuShiHua marks with a trailing "2" when Q22 is null.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click
        Form8.Show()
    End Sub

    Private Sub Pa_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pa.Paint

    End Sub
End Class
