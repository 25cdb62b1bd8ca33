' Loads the settings form from one database row when it opens. It centres Panel3 and calls ShowJX
' and shuru, then opens an OLE DB connection with DB_CnStr and reads the qnbase row whose Q0 is 1.
' Each column QN is copied into the control with the same number. Text columns go into Text, with
' null shown as empty. Numeric columns go into Value, with a default for null or empty. Flag
' columns set Checked. Five columns hold a comma-separated colour-and-font record that is rebuilt
' into ForeColor and Font. If no row matches, every control keeps the value it had before the
' read.
Imports System.Data.OleDb
Imports System.Drawing.ColorTranslator

Partial Public Class Forma2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once, before the form is first shown. Layout, the two helper calls, the database read
    ''' and the cleanup happen in that order, and the whole read runs on the UI thread.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Stores a fixed contact text in LianXi. The Chr(13) & Chr(10) pair splits it into two
        ' lines wherever it is shown in a multi-line control.
        LianXi = "技术支持QQ：10000001 手机：13800000000 固话：010-00000000" & Chr(13) & Chr(10) & "网站：www.lottery-app.example 网店：shop.lottery-app.example "
        ' Sets the flag to False on every load, so it starts from False whatever value it held
        ' before this form loaded.
        KuaiJieJianBoolean = False
        ' Me.Height is the outer window height, borders and title bar included, so the panel is
        ' centred against the whole window, not the client area. The / operator gives a Double,
        ' which is rounded half-to-even when stored. For example, a height of 601 and a panel of
        ' 250 give 175.5, which becomes 176.
        Panel3.Top = (Me.Height - Panel3.Height) / 2
        ' Horizontal centring follows the same rule: a width of 800 and a panel of 300 place the
        ' panel at 250.
        Panel3.Left = (Me.Width - Panel3.Width) / 2
        ' ShowJX and shuru both run before the database is opened. Where they set a control that
        ' is also filled below, the row's value replaces theirs whenever a row is found.
        ShowJX()
        shuru()
        ' Open throws if DB_CnStr is not a usable OLE DB connection string. That happens before
        ' any control is touched, so the layout above is already applied when it fails.
        Dim Cn As New OleDb.OleDbConnection
        Cn.ConnectionString = DB_CnStr
        Cn.Open()
        Dim cmd As OleDbCommand
        ' Uses select * with a fixed filter. Every QN column named below must exist in qnbase, or
        ' rd.Item throws IndexOutOfRangeException at the first missing one.
        cmd = New OleDbCommand("select * from qnbase where Q0=1", Cn)
        Dim rd As OleDbDataReader
        rd = cmd.ExecuteReader
        ' Only the first row returned is used. When no row has Q0 = 1, the whole block is skipped
        ' and the form shows whatever the designer and the two helpers left.
        If rd.Read Then

            ' Q107 chooses one of two controls. Only a stored 1 (compared late-bound, so the text
            ' "1" or the number 1 both match) checks T107a. Null, and any other value, check
            ' T107b.
            If IsDBNull(rd.Item("Q107")) Then
                T107b.Checked = True
            ElseIf rd.Item("Q107") = "1" Then
                T107a.Checked = True
            Else
                T107b.Checked = True
            End If

            ' Each text column tests IsDBNull first because a DBNull cannot be converted to String
            ' for the Text property. Any other value is converted implicitly, so a number such as
            ' 12 shows as "12".
            If IsDBNull(rd.Item("Q1")) Then
                Me.TextBox1.Text = ""
            Else
                Me.TextBox1.Text = rd.Item("Q1")
            End If
            If IsDBNull(rd.Item("Q2")) Then
                Me.T2.Text = ""
            Else
                Me.T2.Text = rd.Item("Q2")
            End If


            ' Null and empty text both fall back to 4. Anything else goes through CInt, which
            ' rounds halves to even ("4.5" gives 4, "5.5" gives 6). Text that is not numeric makes
            ' CInt throw, and since no Try surrounds this field the rest of the handler is
            ' skipped.
            If IsDBNull(rd.Item("Q129")) Then
                Me.T129.Value = 4
            ElseIf rd.Item("Q129") = "" Then
                Me.T129.Value = 4
            Else
                Me.T129.Value = CInt(rd.Item("Q129"))
            End If


            ' Same rule as Q129, with a default of 4 for null or empty.
            If IsDBNull(rd.Item("Q130")) Then
                Me.T130.Value = 4
            ElseIf rd.Item("Q130") = "" Then
                Me.T130.Value = 4
            Else
                Me.T130.Value = CInt(rd.Item("Q130"))
            End If


            If IsDBNull(rd.Item("Q131")) Then
                Me.T131.Text = ""
            Else
                Me.T131.Text = rd.Item("Q131")
            End If

            If IsDBNull(rd.Item("Q132")) Then
                Me.T132.Text = ""
            Else
                Me.T132.Text = rd.Item("Q132")
            End If

            ' Same rule, with a default of 70 when Q133 is null or empty.
            If IsDBNull(rd.Item("Q133")) Then
                Me.T133.Value = 70
            ElseIf rd.Item("Q133") = "" Then
                Me.T133.Value = 70
            Else
                Me.T133.Value = CInt(rd.Item("Q133"))
            End If
            ' Same rule, with a default of 400 when Q138 is null or empty.
            If IsDBNull(rd.Item("Q138")) Then
                Me.T138.Value = 400
            ElseIf rd.Item("Q138") = "" Then
                Me.T138.Value = 400
            Else
                Me.T138.Value = CInt(rd.Item("Q138"))
            End If


            ' For Q134 to Q136, null and empty both end as an empty Text. Any other stored text is
            ' shown unchanged.
            If IsDBNull(rd.Item("Q134")) Then
                Me.T134.Text = ""
            ElseIf rd.Item("Q134") = "" Then
                Me.T134.Text = ""
            Else
                Me.T134.Text = rd.Item("Q134")
            End If


            If IsDBNull(rd.Item("Q135")) Then
                Me.T135.Text = ""
            ElseIf rd.Item("Q135") = "" Then
                Me.T135.Text = ""
            Else
                Me.T135.Text = rd.Item("Q135")
            End If


            If IsDBNull(rd.Item("Q136")) Then
                Me.T136.Text = ""
            ElseIf rd.Item("Q136") = "" Then
                Me.T136.Text = ""
            Else
                Me.T136.Text = rd.Item("Q136")
            End If

            If IsDBNull(rd.Item("Q4")) Then
                Me.T4.Text = ""
            Else
                Me.T4.Text = rd.Item("Q4")
            End If
            If IsDBNull(rd.Item("Q5")) Then
                Me.T5.Text = ""
            Else
                Me.T5.Text = rd.Item("Q5")
            End If
            If IsDBNull(rd.Item("Q6")) Then
                Me.T6.Text = ""
            Else
                Me.T6.Text = rd.Item("Q6")
            End If
            If IsDBNull(rd.Item("Q7")) Then
                Me.T7.Text = ""
            Else
                Me.T7.Text = rd.Item("Q7")
            End If
            If IsDBNull(rd.Item("Q8")) Then
                Me.T8.Text = ""
            Else
                Me.T8.Text = rd.Item("Q8")
            End If
            If IsDBNull(rd.Item("Q9")) Then
                Me.T9.Text = ""
            Else
                Me.T9.Text = rd.Item("Q9")
            End If
            If IsDBNull(rd.Item("Q10")) Then
                Me.T10.Text = ""
            Else
                Me.T10.Text = rd.Item("Q10")
            End If
            If IsDBNull(rd.Item("Q11")) Then
                Me.T11.Text = ""
            Else
                Me.T11.Text = rd.Item("Q11")
            End If
            If IsDBNull(rd.Item("Q12")) Then
                Me.T12.Text = ""
            Else
                Me.T12.Text = rd.Item("Q12")
            End If

            'Q13开始

            If IsDBNull(rd.Item("Q13")) Then
                ' Q13 has three outcomes. Null checks T13 but leaves T42 and T43 as they were. "0"
                ' checks T13 and disables both. Any other value unchecks T13 and enables both.
                Me.T13.Checked = True
            Else
                If rd.Item("Q13") = "0" Then
                    Me.T13.Checked = True
                    ' The Enabled state set here is independent of the text later loaded into T42
                    ' and T43 from Q42 and Q43, which is filled in either case.
                    Me.T42.Enabled = False
                    Me.T43.Enabled = False
                Else
                    Me.T13.Checked = False
                    Me.T42.Enabled = True
                    Me.T43.Enabled = True
                End If
            End If

            ' Q14 to Q17 and Q20 are plain text fields that follow the null-to-empty rule.
            If IsDBNull(rd.Item("Q14")) Then
                Me.T14.Text = ""
            Else
                Me.T14.Text = rd.Item("Q14")
            End If
            If IsDBNull(rd.Item("Q15")) Then
                Me.T15.Text = ""
            Else
                Me.T15.Text = rd.Item("Q15")
            End If
            If IsDBNull(rd.Item("Q16")) Then
                Me.T16.Text = ""
            Else
                Me.T16.Text = rd.Item("Q16")
            End If
            If IsDBNull(rd.Item("Q17")) Then
                Me.T17.Text = ""
            Else
                Me.T17.Text = rd.Item("Q17")
            End If
            If IsDBNull(rd.Item("Q20")) Then
                Me.T20.Text = ""
            Else
                Me.T20.Text = rd.Item("Q20")
            End If
            '自定义字体区域

            Try


                ' Q21 holds B21's colour and font. Null or empty restores black, bold, 42-point 宋体
                ' with character set 134, so a cleared record resets the label to that look.
                If IsDBNull(rd.Item("Q21")) Then
                    Me.B21.ForeColor = Color.Black
                    Me.B21.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                ElseIf rd.Item("Q21") = "" Then
                    Me.B21.ForeColor = Color.Black
                    Me.B21.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                Else
                    ' The record is ten comma-separated fields: colour, family name, size, unit,
                    ' character set, vertical flag, bold, italic, underline, strikeout. Fields
                    ' after the tenth are ignored. A family name that itself contains a comma
                    ' shifts every later field by one.
                    Dim arr() As Object = Split(rd.Item("Q21"), ",")
                    Dim yanSe As String = arr(0)
                    Dim ziTiMing As String = arr(1)
                    Dim ziHao As String = arr(2)
                    Dim danWei As String = arr(3)
                    Dim ziFuJi As String = arr(4)
                    Dim shuPai As String = arr(5)
                    Dim cuTi As String = arr(6)
                    Dim xieTi As String = arr(7)
                    Dim xiaHuaXian As String = arr(8)
                    Dim shanChuXian As String = arr(9)
                    ' If there are fewer than ten fields, the indexing above throws before
                    ' anything changes. A colour FromHtml cannot read also throws here, so the
                    ' label keeps its old colour and font.
                    ' The colour is applied before the family, flags and Font are built. If any
                    ' later step throws, the new colour stays but the old font is kept.
                    Me.B21.ForeColor = FromHtml(yanSe)
                    ' FontFamily throws ArgumentException when no installed family has this name.
                    ' The Catch below absorbs it, after the colour has already changed.
                    Dim FF As New FontFamily(ziTiMing)
                    Dim FS As FontStyle = FontStyle.Regular
                    ' Comparing the text with the number 1 converts the text to a number. So "1"
                    ' sets the style bit, while "0" or "2" do not. Non-numeric text throws into
                    ' the Catch, and the font is left unchanged.
                    If cuTi = 1 Then
                        FS = FS Or FontStyle.Bold
                    End If
                    If xieTi = 1 Then
                        FS = FS Or FontStyle.Italic
                    End If
                    If xiaHuaXian = 1 Then
                        FS = FS Or FontStyle.Underline
                    End If
                    If shanChuXian = 1 Then
                        FS = FS Or FontStyle.Strikeout
                    End If
                    ' The unit text is converted through its numeric value, so "3" becomes
                    ' GraphicsUnit.Point. The Font constructor rejects GraphicsUnit.Display, which
                    ' again ends in the Catch.
                    Dim GU As GraphicsUnit = danWei
                    ' The size converts to a Single and must be greater than zero. The
                    ' character-set text converts to a Byte (0 to 255). The vertical flag converts
                    ' to Boolean, where "0" is False and any other number is True. For example,
                    ' "#FF0000,Arial,36,3,134,0,1,0,0,1" gives red, 36-point, Bold Or Strikeout,
                    ' horizontal text.
                    Me.B21.Font = New Font(FF, ziHao, FS, GU, ziFuJi, shuPai)
                End If


            Catch ex As Exception

            End Try
            ' This line is reached whether or not the font block failed, because that block's
            ' Catch discards the exception. Q22 is inverted: "0" checks T22, while null or any
            ' other value leaves it unchecked. That null default is the opposite of the one used
            ' for Q13.
            If IsDBNull(rd.Item("Q22")) Then
                Me.T22.Checked = False
            ElseIf rd.Item("Q22") = "0" Then
                Me.T22.Checked = True
            Else
                Me.T22.Checked = False
            End If
            ' Q23 to Q25 are plain text fields that follow the null-to-empty rule.
            If IsDBNull(rd.Item("Q23")) Then
                Me.T23.Text = ""
            Else
                Me.T23.Text = rd.Item("Q23")
            End If
            If IsDBNull(rd.Item("Q24")) Then
                Me.T24.Text = ""
            Else
                Me.T24.Text = rd.Item("Q24")
            End If
            If IsDBNull(rd.Item("Q25")) Then
                Me.T25.Text = ""
            Else
                Me.T25.Text = rd.Item("Q25")
            End If

            ' Q26 holds the same ten-field record as Q21, applied to B26. It has the same
            ' defaults, the same conversions and the same partial result when a step throws.
            Try

                If IsDBNull(rd.Item("Q26")) Then
                    Me.B26.ForeColor = Color.Black
                    Me.B26.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                ElseIf rd.Item("Q26") = "" Then
                    Me.B26.ForeColor = Color.Black
                    Me.B26.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                Else
                    ' A record with fewer than ten fields throws here, before B26 changes at all.
                    Dim arr() As Object = Split(rd.Item("Q26"), ",")
                    Dim yanSe As String = arr(0)
                    Dim ziTiMing As String = arr(1)
                    Dim ziHao As String = arr(2)
                    Dim danWei As String = arr(3)
                    Dim ziFuJi As String = arr(4)
                    Dim shuPai As String = arr(5)
                    Dim cuTi As String = arr(6)
                    Dim xieTi As String = arr(7)
                    Dim xiaHuaXian As String = arr(8)
                    Dim shanChuXian As String = arr(9)
                    ' The colour is set before the family and Font are built. A bad family name or
                    ' unit therefore leaves B26 with the new colour and its previous font.
                    Me.B26.ForeColor = FromHtml(yanSe)
                    Dim FF As New FontFamily(ziTiMing)

                    Dim FS As FontStyle = FontStyle.Regular
                    If cuTi = 1 Then
                        FS = FS Or FontStyle.Bold
                    End If
                    If xieTi = 1 Then
                        FS = FS Or FontStyle.Italic
                    End If
                    If xiaHuaXian = 1 Then
                        FS = FS Or FontStyle.Underline
                    End If
                    If shanChuXian = 1 Then
                        FS = FS Or FontStyle.Strikeout
                    End If
                    Dim GU As GraphicsUnit = danWei
                    Me.B26.Font = New Font(FF, ziHao, FS, GU, ziFuJi, shuPai)


                End If
            Catch ex As Exception

            End Try

            ' Q27, Q30 and Q31 follow the inverted flag rule: "0" checks the box, while null or
            ' anything else unchecks it.
            If IsDBNull(rd.Item("Q27")) Then
                Me.T27.Checked = False
            ElseIf rd.Item("Q27") = "0" Then
                Me.T27.Checked = True
            Else
                Me.T27.Checked = False
            End If
            If IsDBNull(rd.Item("Q28")) Then
                Me.T28.Text = ""
            Else
                Me.T28.Text = rd.Item("Q28")
            End If
            If IsDBNull(rd.Item("Q29")) Then
                Me.T29.Text = ""
            Else
                Me.T29.Text = rd.Item("Q29")
            End If


            If IsDBNull(rd.Item("Q30")) Then
                Me.T30.Checked = False
            ElseIf rd.Item("Q30") = "0" Then
                Me.T30.Checked = True
            Else
                Me.T30.Checked = False
            End If

            If IsDBNull(rd.Item("Q31")) Then
                Me.T31.Checked = False
            ElseIf rd.Item("Q31") = "0" Then
                Me.T31.Checked = True
            Else
                Me.T31.Checked = False
            End If
            '104 105 开始

            If IsDBNull(rd.Item("Q104")) Then
                ' Q104 and Q105 use the same inverted flag rule. A stored 1 and null both leave
                ' the box unchecked.
                Me.T104.Checked = False
            ElseIf rd.Item("Q104") = "0" Then
                Me.T104.Checked = True
            Else
                Me.T104.Checked = False
            End If

            If IsDBNull(rd.Item("Q105")) Then
                Me.T105.Checked = False
            ElseIf rd.Item("Q105") = "0" Then
                Me.T105.Checked = True
            Else
                Me.T105.Checked = False
            End If
            'Q32开始

            If IsDBNull(rd.Item("Q32")) Then
                Me.T32.Text = ""
            Else
                Me.T32.Text = rd.Item("Q32")
            End If
            If IsDBNull(rd.Item("Q33")) Then
                Me.T33.Text = ""
            Else
                Me.T33.Text = rd.Item("Q33")
            End If
            ' Q34 and Q36 are flags placed between text fields. "0" checks them.
            If IsDBNull(rd.Item("Q34")) Then
                Me.T34.Checked = False
            ElseIf rd.Item("Q34") = "0" Then
                Me.T34.Checked = True
            Else
                Me.T34.Checked = False
            End If
            If IsDBNull(rd.Item("Q35")) Then
                Me.T35.Text = ""
            Else
                Me.T35.Text = rd.Item("Q35")
            End If
            If IsDBNull(rd.Item("Q36")) Then
                Me.T36.Checked = False
            ElseIf rd.Item("Q36") = "0" Then
                Me.T36.Checked = True
            Else
                Me.T36.Checked = False
            End If
            If IsDBNull(rd.Item("Q37")) Then
                Me.T37.Text = ""
            Else
                Me.T37.Text = rd.Item("Q37")
            End If

            If IsDBNull(rd.Item("Q38")) Then
                Me.T38.Text = ""
            Else
                Me.T38.Text = rd.Item("Q38")
            End If

            If IsDBNull(rd.Item("Q39")) Then
                Me.T39.Text = ""
            Else
                Me.T39.Text = rd.Item("Q39")
            End If

            If IsDBNull(rd.Item("Q40")) Then
                Me.T40.Text = ""
            Else
                Me.T40.Text = rd.Item("Q40")
            End If
            If IsDBNull(rd.Item("Q41")) Then
                Me.T41.Text = ""
            Else
                Me.T41.Text = rd.Item("Q41")
            End If

            ' T42 and T43 receive their text even when Q13 has disabled them, so a disabled box
            ' still shows the stored value.
            If IsDBNull(rd.Item("Q42")) Then
                Me.T42.Text = ""
            Else
                Me.T42.Text = rd.Item("Q42")
            End If

            If IsDBNull(rd.Item("Q43")) Then
                Me.T43.Text = ""
            Else
                Me.T43.Text = rd.Item("Q43")
            End If

            If IsDBNull(rd.Item("Q44")) Then
                Me.T44.Text = ""
            Else
                Me.T44.Text = rd.Item("Q44")
            End If


            ' Q45 and Q46 use the inverted flag rule.
            If IsDBNull(rd.Item("Q45")) Then
                Me.T45.Checked = False
            ElseIf rd.Item("Q45") = "0" Then
                Me.T45.Checked = True
            Else
                Me.T45.Checked = False
            End If
            If IsDBNull(rd.Item("Q46")) Then
                Me.T46.Checked = False
            ElseIf rd.Item("Q46") = "0" Then
                Me.T46.Checked = True
            Else
                Me.T46.Checked = False
            End If

            If IsDBNull(rd.Item("Q47")) Then
                Me.T47.Text = ""
            Else
                Me.T47.Text = rd.Item("Q47")
            End If
            If IsDBNull(rd.Item("Q48")) Then
                Me.T48.Text = ""
            Else
                Me.T48.Text = rd.Item("Q48")
            End If
            If IsDBNull(rd.Item("Q49")) Then
                Me.T49.Text = ""
            Else
                Me.T49.Text = rd.Item("Q49")
            End If
            If IsDBNull(rd.Item("Q50")) Then
                Me.T50.Text = ""
            Else
                Me.T50.Text = rd.Item("Q50")
            End If
            If IsDBNull(rd.Item("Q51")) Then
                Me.T51.Text = ""
            Else
                Me.T51.Text = rd.Item("Q51")
            End If
            If IsDBNull(rd.Item("Q52")) Then
                Me.T52.Text = ""
            Else
                Me.T52.Text = rd.Item("Q52")
            End If
            If IsDBNull(rd.Item("Q53")) Then
                Me.T53.Text = ""
            Else
                Me.T53.Text = rd.Item("Q53")
            End If
            If IsDBNull(rd.Item("Q54")) Then
                Me.T54.Text = ""
            Else
                Me.T54.Text = rd.Item("Q54")
            End If
            If IsDBNull(rd.Item("Q55")) Then
                Me.T55.Text = ""
            Else
                Me.T55.Text = rd.Item("Q55")
            End If
            If IsDBNull(rd.Item("Q56")) Then
                Me.T56.Text = ""
            Else
                Me.T56.Text = rd.Item("Q56")
            End If
            ' Q57, Q127, Q128 and Q106 all check their box only for a stored "0".
            If IsDBNull(rd.Item("Q57")) Then
                Me.T57.Checked = False
            ElseIf rd.Item("Q57") = "0" Then
                Me.T57.Checked = True
            Else
                Me.T57.Checked = False
            End If
            'Q57结束
            '127,128开始
            If IsDBNull(rd.Item("Q127")) Then
                ' Null unchecks T127, the same as any value other than "0".
                Me.T127.Checked = False
            ElseIf rd.Item("Q127") = "0" Then
                Me.T127.Checked = True
            Else
                Me.T127.Checked = False
            End If
            If IsDBNull(rd.Item("Q128")) Then
                Me.T128.Checked = False
            ElseIf rd.Item("Q128") = "0" Then
                Me.T128.Checked = True
            Else
                Me.T128.Checked = False
            End If


            If IsDBNull(rd.Item("Q106")) Then
                Me.T106.Checked = False
            ElseIf rd.Item("Q106") = "0" Then
                Me.T106.Checked = True
            Else
                Me.T106.Checked = False
            End If
            If IsDBNull(rd.Item("Q58")) Then
                Me.T58.Text = ""
            Else
                Me.T58.Text = rd.Item("Q58")
            End If

            If IsDBNull(rd.Item("Q59")) Then
                Me.T59.Text = ""
            Else
                Me.T59.Text = rd.Item("Q59")
            End If
            If IsDBNull(rd.Item("Q60")) Then
                Me.T60.Text = ""
            Else
                Me.T60.Text = rd.Item("Q60")
            End If

            If IsDBNull(rd.Item("Q61")) Then
                Me.T61.Text = ""
            Else
                Me.T61.Text = rd.Item("Q61")
            End If
            If IsDBNull(rd.Item("Q62")) Then
                Me.T62.Text = ""
            Else
                Me.T62.Text = rd.Item("Q62")
            End If

            ' Q63 uses the inverted flag rule, right before the T64 font record.
            If IsDBNull(rd.Item("Q63")) Then
                Me.T63.Checked = False
            ElseIf rd.Item("Q63") = "0" Then
                Me.T63.Checked = True
            Else
                Me.T63.Checked = False
            End If

            '自定义字体区域

            Try


                ' Q64 is a font record for T64, not text. Null or empty restores the black, bold,
                ' 42-point default. Any stored text is parsed as the ten fields used for Q21.
                If IsDBNull(rd.Item("Q64")) Then
                    Me.T64.ForeColor = Color.Black
                    Me.T64.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                ElseIf rd.Item("Q64") = "" Then
                    Me.T64.ForeColor = Color.Black
                    Me.T64.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                Else
                    ' As with Q21, a short record throws at the first missing index, and T64 keeps
                    ' both its colour and its font.
                    Dim arr() As Object = Split(rd.Item("Q64"), ",")
                    Dim yanSe As String = arr(0)
                    Dim ziTiMing As String = arr(1)
                    Dim ziHao As String = arr(2)
                    Dim danWei As String = arr(3)
                    Dim ziFuJi As String = arr(4)
                    Dim shuPai As String = arr(5)
                    Dim cuTi As String = arr(6)
                    Dim xieTi As String = arr(7)
                    Dim xiaHuaXian As String = arr(8)
                    Dim shanChuXian As String = arr(9)
                    ' A colour FromHtml cannot parse throws before the family is built, so T64
                    ' keeps its previous colour and font.
                    Me.T64.ForeColor = FromHtml(yanSe)
                    Dim FF As New FontFamily(ziTiMing)

                    Dim FS As FontStyle = FontStyle.Regular
                    If cuTi = 1 Then
                        FS = FS Or FontStyle.Bold
                    End If
                    If xieTi = 1 Then
                        FS = FS Or FontStyle.Italic
                    End If
                    If xiaHuaXian = 1 Then
                        FS = FS Or FontStyle.Underline
                    End If
                    If shanChuXian = 1 Then
                        FS = FS Or FontStyle.Strikeout
                    End If
                    Dim GU As GraphicsUnit = danWei
                    Me.T64.Font = New Font(FF, ziHao, FS, GU, ziFuJi, shuPai)



                End If


            Catch ex As Exception

            End Try

            ' Q65 to Q71 are plain text fields that follow the null-to-empty rule.
            If IsDBNull(rd.Item("Q65")) Then
                Me.T65.Text = ""
            Else
                Me.T65.Text = rd.Item("Q65")
            End If

            If IsDBNull(rd.Item("Q66")) Then
                Me.T66.Text = ""
            Else
                Me.T66.Text = rd.Item("Q66")
            End If
            If IsDBNull(rd.Item("Q67")) Then
                Me.T67.Text = ""
            Else
                Me.T67.Text = rd.Item("Q67")
            End If
            If IsDBNull(rd.Item("Q68")) Then
                Me.T68.Text = ""
            Else
                Me.T68.Text = rd.Item("Q68")
            End If
            If IsDBNull(rd.Item("Q69")) Then
                Me.T69.Text = ""
            Else
                Me.T69.Text = rd.Item("Q69")
            End If

            If IsDBNull(rd.Item("Q70")) Then
                Me.T70.Text = ""
            Else
                Me.T70.Text = rd.Item("Q70")
            End If
            If IsDBNull(rd.Item("Q71")) Then
                Me.T71.Text = ""
            Else
                Me.T71.Text = rd.Item("Q71")
            End If
            ' Q72 to Q74 check their box only for a stored "0".
            If IsDBNull(rd.Item("Q72")) Then
                Me.T72.Checked = False
            ElseIf rd.Item("Q72") = "0" Then
                Me.T72.Checked = True
            Else
                Me.T72.Checked = False
            End If
            '73,74

            If IsDBNull(rd.Item("Q73")) Then
                Me.T73.Checked = False
            ElseIf rd.Item("Q73") = "0" Then
                Me.T73.Checked = True
            Else
                Me.T73.Checked = False
            End If
            If IsDBNull(rd.Item("Q74")) Then
                Me.T74.Checked = False
            ElseIf rd.Item("Q74") = "0" Then
                Me.T74.Checked = True
            Else
                Me.T74.Checked = False
            End If

            If IsDBNull(rd.Item("Q75")) Then
                Me.T75.Text = ""
            Else
                Me.T75.Text = rd.Item("Q75")
            End If
            ' Q137 is read here, between Q75 and Q76, and is otherwise handled as a plain text
            ' field.
            If IsDBNull(rd.Item("Q137")) Then
                Me.T137.Text = ""
            Else
                Me.T137.Text = rd.Item("Q137")
            End If

            ' Q76, Q82 and Q88 are flags among the text fields. "0" checks them.
            If IsDBNull(rd.Item("Q76")) Then
                Me.T76.Checked = False
            ElseIf rd.Item("Q76") = "0" Then
                Me.T76.Checked = True
            Else
                Me.T76.Checked = False
            End If
            If IsDBNull(rd.Item("Q77")) Then
                Me.T77.Text = ""
            Else
                Me.T77.Text = rd.Item("Q77")
            End If

            If IsDBNull(rd.Item("Q78")) Then
                Me.T78.Text = ""
            Else
                Me.T78.Text = rd.Item("Q78")
            End If

            If IsDBNull(rd.Item("Q79")) Then
                Me.T79.Text = ""
            Else
                Me.T79.Text = rd.Item("Q79")
            End If

            If IsDBNull(rd.Item("Q80")) Then
                Me.T80.Text = ""
            Else
                Me.T80.Text = rd.Item("Q80")
            End If

            If IsDBNull(rd.Item("Q81")) Then
                Me.T81.Text = ""
            Else
                Me.T81.Text = rd.Item("Q81")
            End If

            If IsDBNull(rd.Item("Q82")) Then
                Me.T82.Checked = False
            ElseIf rd.Item("Q82") = "0" Then
                Me.T82.Checked = True
            Else
                Me.T82.Checked = False
            End If

            If IsDBNull(rd.Item("Q83")) Then
                Me.T83.Text = ""
            Else
                Me.T83.Text = rd.Item("Q83")
            End If

            If IsDBNull(rd.Item("Q84")) Then
                Me.T84.Text = ""
            Else
                Me.T84.Text = rd.Item("Q84")
            End If

            If IsDBNull(rd.Item("Q85")) Then
                Me.T85.Text = ""
            Else
                Me.T85.Text = rd.Item("Q85")
            End If

            If IsDBNull(rd.Item("Q86")) Then
                Me.T86.Text = ""
            Else
                Me.T86.Text = rd.Item("Q86")
            End If

            If IsDBNull(rd.Item("Q87")) Then
                Me.T87.Text = ""
            Else
                Me.T87.Text = rd.Item("Q87")
            End If
            If IsDBNull(rd.Item("Q88")) Then
                Me.T88.Checked = False
            ElseIf rd.Item("Q88") = "0" Then
                Me.T88.Checked = True
            Else
                Me.T88.Checked = False
            End If
            If IsDBNull(rd.Item("Q89")) Then
                Me.T89.Text = ""
            Else
                Me.T89.Text = rd.Item("Q89")
            End If

            Try


                ' Q90 is a font record for T90, with the same layout, defaults and failure
                ' behaviour as Q21.
                If IsDBNull(rd.Item("Q90")) Then
                    Me.T90.ForeColor = Color.Black
                    Me.T90.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                ElseIf rd.Item("Q90") = "" Then
                    Me.T90.ForeColor = Color.Black
                    Me.T90.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                Else
                    Dim arr() As Object = Split(rd.Item("Q90"), ",")
                    Dim yanSe As String = arr(0)
                    Dim ziTiMing As String = arr(1)
                    Dim ziHao As String = arr(2)
                    Dim danWei As String = arr(3)
                    Dim ziFuJi As String = arr(4)
                    Dim shuPai As String = arr(5)
                    Dim cuTi As String = arr(6)
                    Dim xieTi As String = arr(7)
                    Dim xiaHuaXian As String = arr(8)
                    Dim shanChuXian As String = arr(9)
                    ' If FromHtml succeeds but a later step throws, T90 shows the new colour with
                    ' its old font.
                    Me.T90.ForeColor = FromHtml(yanSe)
                    Dim FF As New FontFamily(ziTiMing)

                    Dim FS As FontStyle = FontStyle.Regular
                    If cuTi = 1 Then
                        FS = FS Or FontStyle.Bold
                    End If
                    If xieTi = 1 Then
                        FS = FS Or FontStyle.Italic
                    End If
                    If xiaHuaXian = 1 Then
                        FS = FS Or FontStyle.Underline
                    End If
                    If shanChuXian = 1 Then
                        FS = FS Or FontStyle.Strikeout
                    End If
                    Dim GU As GraphicsUnit = danWei
                    Me.T90.Font = New Font(FF, ziHao, FS, GU, ziFuJi, shuPai)



                End If


            Catch ex As Exception

            End Try

            ' Q91 and Q92 are plain text fields. Q93 after them is an inverted flag.
            If IsDBNull(rd.Item("Q91")) Then
                Me.T91.Text = ""
            Else
                Me.T91.Text = rd.Item("Q91")
            End If

            If IsDBNull(rd.Item("Q92")) Then
                Me.T92.Text = ""
            Else
                Me.T92.Text = rd.Item("Q92")
            End If
            If IsDBNull(rd.Item("Q93")) Then
                Me.T93.Checked = False
            ElseIf rd.Item("Q93") = "0" Then
                Me.T93.Checked = True
            Else
                Me.T93.Checked = False
            End If

            Try


                ' Q94 is the last font record, for T94. It follows the same ten-field layout and
                ' the black, bold, 42-point default.
                If IsDBNull(rd.Item("Q94")) Then
                    Me.T94.ForeColor = Color.Black
                    Me.T94.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                ElseIf rd.Item("Q94") = "" Then
                    Me.T94.ForeColor = Color.Black
                    Me.T94.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                Else
                    ' Each field is taken as text and converted only when used, so a bad field is
                    ' detected only when its conversion runs.
                    Dim arr() As Object = Split(rd.Item("Q94"), ",")
                    Dim yanSe As String = arr(0)
                    Dim ziTiMing As String = arr(1)
                    Dim ziHao As String = arr(2)
                    Dim danWei As String = arr(3)
                    Dim ziFuJi As String = arr(4)
                    Dim shuPai As String = arr(5)
                    Dim cuTi As String = arr(6)
                    Dim xieTi As String = arr(7)
                    Dim xiaHuaXian As String = arr(8)
                    Dim shanChuXian As String = arr(9)
                    Me.T94.ForeColor = FromHtml(yanSe)
                    Dim FF As New FontFamily(ziTiMing)

                    Dim FS As FontStyle = FontStyle.Regular
                    If cuTi = 1 Then
                        FS = FS Or FontStyle.Bold
                    End If
                    If xieTi = 1 Then
                        FS = FS Or FontStyle.Italic
                    End If
                    If xiaHuaXian = 1 Then
                        FS = FS Or FontStyle.Underline
                    End If
                    If shanChuXian = 1 Then
                        FS = FS Or FontStyle.Strikeout
                    End If
                    Dim GU As GraphicsUnit = danWei
                    Me.T94.Font = New Font(FF, ziHao, FS, GU, ziFuJi, shuPai)


                End If


            Catch ex As Exception

            End Try

            ' Q95 and Q96 are plain text fields. Q97 after them is an inverted flag.
            If IsDBNull(rd.Item("Q95")) Then
                Me.T95.Text = ""
            Else
                Me.T95.Text = rd.Item("Q95")
            End If
            If IsDBNull(rd.Item("Q96")) Then
                Me.T96.Text = ""
            Else
                Me.T96.Text = rd.Item("Q96")
            End If

            If IsDBNull(rd.Item("Q97")) Then
                Me.T97.Checked = False
            ElseIf rd.Item("Q97") = "0" Then
                Me.T97.Checked = True
            Else
                Me.T97.Checked = False
            End If

            ' Q98 to Q103 are plain text fields that follow the null-to-empty rule.
            If IsDBNull(rd.Item("Q98")) Then
                Me.T98.Text = ""
            Else
                Me.T98.Text = rd.Item("Q98")
            End If
            If IsDBNull(rd.Item("Q99")) Then
                Me.T99.Text = ""
            Else
                Me.T99.Text = rd.Item("Q99")
            End If
            If IsDBNull(rd.Item("Q100")) Then
                Me.T100.Text = ""
            Else
                Me.T100.Text = rd.Item("Q100")
            End If
            If IsDBNull(rd.Item("Q101")) Then
                Me.T101.Text = ""
            Else
                Me.T101.Text = rd.Item("Q101")
            End If
            If IsDBNull(rd.Item("Q102")) Then
                Me.T102.Text = ""
            Else
                Me.T102.Text = rd.Item("Q102")
            End If
            If IsDBNull(rd.Item("Q103")) Then
                Me.T103.Text = ""
            Else
                Me.T103.Text = rd.Item("Q103")
            End If

            '121开始
            If IsDBNull(rd.Item("Q121")) Then
                ' Q121 checks T121 only for a stored "0". Q122 to Q126 that follow are plain text.
                Me.T121.Checked = False
            ElseIf rd.Item("Q121") = "0" Then
                Me.T121.Checked = True
            Else
                Me.T121.Checked = False
            End If
            If IsDBNull(rd.Item("Q122")) Then
                Me.T122.Text = ""
            Else
                Me.T122.Text = rd.Item("Q122")
            End If
            If IsDBNull(rd.Item("Q123")) Then
                Me.T123.Text = ""
            Else
                Me.T123.Text = rd.Item("Q123")
            End If
            If IsDBNull(rd.Item("Q124")) Then
                Me.T124.Text = ""
            Else
                Me.T124.Text = rd.Item("Q124")
            End If
            If IsDBNull(rd.Item("Q125")) Then
                Me.T125.Text = ""
            Else
                Me.T125.Text = rd.Item("Q125")
            End If
            If IsDBNull(rd.Item("Q126")) Then
                Me.T126.Text = ""
            Else
                Me.T126.Text = rd.Item("Q126")
            End If
            'Q126结束

            If IsDBNull(rd.Item("Q108")) Then
                ' Q108 is the last column read from the row. It is plain text, null shown as
                ' empty.
                Me.T108.Text = ""
            Else
                Me.T108.Text = rd.Item("Q108")
            End If

        End If
        ' The reader is closed before the connection because an open reader keeps the connection
        ' busy. If an exception escapes the handler earlier, neither close runs.
        rd.Close()
        Cn.Close()

        ' Only the local reference is dropped. The connection itself was already closed on the
        ' line above.
        Cn = Nothing
    End Sub

End Class
