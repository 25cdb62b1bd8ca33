' Form2's Load handler fills a settings form from one database row. It resets two flags, runs
' ShowJX, centres two panels and calls shuru. It then opens an OleDb connection, reads the first
' qnbase row with Q0=1, and copies each column Q<n> into the matching control: text boxes,
' checkboxes, numeric Value controls, button images, or a packed font description. After closing
' the reader and connection it calls ShowJXGL, then sets isFirstPostBack to True. Null columns get
' a fixed default, so a missing row leaves every control as it was designed.
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Management
Imports System.Security.Cryptography
Imports System.Math
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    '显示奖项
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        KuaiJieJianBoolean = False
        ' ShowJX runs before the connection is opened, so every T control it might read still
        ' holds its designer value, not anything stored in qnbase.
        ShowJX()
        ' isFirstPostBack is cleared here and set True only on the handler's last line, after
        ' ShowJXGL. It therefore reads False for the whole time the row is being copied into
        ' controls.
        isFirstPostBack = False
        ' LianXi gets a fixed two-line text joined by vbNewLine. It is assigned on every load,
        ' whatever the database holds.
        LianXi = "技术支持QQ：10000000 手机：13800000000 固话：010-00000000" & vbNewLine & "网站：www.luckydraw.example 网店：shop.example "

        ' Centring uses the form's outer size at load time. For example, Height 600 and
        ' Panel3.Height 200 give Top (600-200)/2 = 200. The "/" result is a Double and is rounded
        ' when stored in the Integer Top, so 200.5 becomes 200 under banker's rounding.
        Panel3.Top = (Me.Height - Panel3.Height) / 2
        Panel3.Left = (Me.Width - Panel3.Width) / 2

        ' Panel6 is centred by the same rule. Both panels are placed only once here, so resizing
        ' the form later does not move them from this handler.
        Panel6.Top = (Me.Height - Panel6.Height) / 2
        Panel6.Left = (Me.Width - Panel6.Width) / 2


        ' shuru runs after the panels are placed and before the database read. If it sets a
        ' control that a column below also fills, the stored value replaces it whenever the row
        ' exists.
        shuru()

        Dim myconn As New OleDbConnection
        ' DB_CnStr supplies the connection string. If Open fails, the exception is not caught in
        ' this handler and the rest of the load does not run.
        myconn.ConnectionString = DB_CnStr()
        myconn.Open()
        ' A single Read below means only the first matching row is used and any further rows with
        ' Q0=1 are ignored. With no matching row the whole If block is skipped and all controls
        ' keep their current values.
        Dim mycmd As New OleDbCommand("select * from qnbase where Q0=1", myconn)
        Dim qnbase As OleDbDataReader = mycmd.ExecuteReader()

        ' eb is shared by every image block: in VB, "Catch eb" stores the caught exception in this
        ' existing local instead of declaring a new one. Nothing reads it afterwards.
        Dim eb As Exception

        If qnbase.Read Then
            ' Q107 drives a radio pair. Only the text "1" selects T107a; null or any other value
            ' selects T107b. This is the reverse of the checkbox columns further down, where "0"
            ' means checked.
            If IsDBNull(qnbase("Q107")) Then '如果为空
                T107b.Checked = True
            Else
                If qnbase("Q107") = "1" Then '如果不为空
                    T107a.Checked = True
                Else
                    T107b.Checked = True
                End If
            End If

            ' Q1 holds a file name that is joined to Application.StartupPath with "/". A null
            ' value leaves Button1's current image in place, as it does for every image column in
            ' this handler.
            If IsDBNull(qnbase("Q1")) Then '如果为空
            Else
                ' Any failure here (missing file, unreadable image, or a button 2 px wide or less,
                ' which gives the Bitmap a zero or negative width) drops into the empty Catch.
                ' Button1 then keeps its previous image.
                Try

                    ' Image.FromFile keeps the file locked until the image is disposed, which is
                    ' why a copy is made and the original disposed straight away.
                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q1"))
                    ' The copy is scaled to the button's size less 2 pixels each way. A 120x40
                    ' button gets a 118x38 bitmap. The new Bitmap owns its own pixels, so
                    ' disposing img on the next line does not affect it.
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button1.Width - 2, Button1.Height - 2)
                    img.Dispose()
                    Button1.Image = copyimage
                Catch eb
                End Try
            End If


            ' Text columns follow one rule: null becomes an empty string, and otherwise the column
            ' value is shown as it stands. A stored empty string also ends up as empty text.
            If IsDBNull(qnbase("Q2")) Then '如果为空

                T2.Text = ""
            Else

                ' The reader returns an Object, which is converted to String on assignment through
                ' late binding. A numeric column value would appear as its text form.
                T2.Text = qnbase("Q2")
            End If


            ' T129's Value defaults to 4 for both null and an empty string; otherwise the text
            ' goes through CInt. CInt rounds half to even, so "5.5" gives 6, and non-numeric text
            ' throws with no Try around it. The control must also accept the default 4 within its
            ' own range.
            If IsDBNull(qnbase("Q129")) Then '如果为空
                T129.Value = 4
            Else
                ' The empty-string test is reached only for non-null values, because IsDBNull is
                ' checked first. The Object-to-String comparison is done by late binding.
                If qnbase("Q129") = "" Then
                    T129.Value = 4
                Else
                    T129.Value = CInt(qnbase("Q129"))
                End If
            End If

            ' Q130 feeds T130 by the same rule and the same default of 4, so a null or empty
            ' column and a stored "4" look the same on screen.
            If IsDBNull(qnbase("Q130")) Then '如果为空
                T130.Value = 4
            Else
                If qnbase("Q130") = "" Then
                    T130.Value = 4
                Else
                    T130.Value = CInt(qnbase("Q130"))
                End If
            End If

            ' T131 and T132 are plain text columns: null shows as empty text.
            If IsDBNull(qnbase("Q131")) Then '如果为空

                T131.Text = ""
            Else
                T131.Text = qnbase("Q131")
            End If

            If IsDBNull(qnbase("Q132")) Then '如果为空

                T132.Text = ""
            Else
                T132.Text = qnbase("Q132")
            End If



            ' Q133 defaults to 70. For example, null gives 70, "85" gives 85, and "" gives 70
            ' again.
            If IsDBNull(qnbase("Q133")) Then '如果为空
                T133.Value = 70
            Else
                If qnbase("Q133") = "" Then
                    T133.Value = 70
                Else
                    T133.Value = CInt(qnbase("Q133"))
                End If

            End If


            ' Q138 defaults to 400, by the same null-or-empty test and CInt conversion as the
            ' three numeric columns above.
            If IsDBNull(qnbase("Q138")) Then '如果为空
                T138.Value = 400
            Else
                If qnbase("Q138") = "" Then
                    T138.Value = 400
                Else
                    T138.Value = CInt(qnbase("Q138"))
                End If

            End If


            ' Q134 goes to Button17, loaded and scaled exactly as Q1 is for Button1.
            If IsDBNull(qnbase("Q134")) Then '如果为空
            Else
                Try

                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q134"))
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button17.Width - 2, Button17.Height - 2)
                    img.Dispose()
                    Button17.Image = copyimage
                Catch eb
                End Try
            End If

            ' Q135 goes to Button18 by the same load, scale and dispose steps.
            If IsDBNull(qnbase("Q135")) Then '如果为空
            Else
                Try

                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q135"))
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button18.Width - 2, Button18.Height - 2)
                    img.Dispose()
                    Button18.Image = copyimage
                Catch eb
                End Try
            End If


            ' T4 to T7 are plain text columns, each filled independently, so their order here does
            ' not matter.
            If IsDBNull(qnbase("Q4")) Then '如果为空

                T4.Text = ""
            Else
                T4.Text = qnbase("Q4")
            End If

            If IsDBNull(qnbase("Q5")) Then '如果为空

                T5.Text = ""
            Else
                T5.Text = qnbase("Q5")
            End If

            If IsDBNull(qnbase("Q6")) Then '如果为空

                T6.Text = ""
            Else
                T6.Text = qnbase("Q6")
            End If


            If IsDBNull(qnbase("Q7")) Then '如果为空

                T7.Text = ""
            Else
                T7.Text = qnbase("Q7")
            End If

            ' T12 is filled by the plain text rule.
            If IsDBNull(qnbase("Q12")) Then '如果为空

                T12.Text = ""
            Else
                T12.Text = qnbase("Q12")
            End If
            ' Q13 also switches T42 and T43. "0" checks T13 and disables both; any other non-null
            ' value unchecks T13 and enables them. A null column checks T13 but leaves T42 and T43
            ' with whatever Enabled state they already had.
            If IsDBNull(qnbase("Q13")) Then '如果为空
                T13.Checked = True
            Else
                If qnbase("Q13") = "0" Then '如果不为空
                    T13.Checked = True
                    T42.Enabled = False
                    T43.Enabled = False
                Else
                    T13.Checked = False
                    T42.Enabled = True
                    T43.Enabled = True
                End If
            End If


            ' T14 to T16 follow the plain text rule. T16 must be filled before ShowJXGL runs at
            ' the end.
            If IsDBNull(qnbase("Q14")) Then '如果为空

                T14.Text = ""
            Else
                T14.Text = qnbase("Q14")
            End If

            If IsDBNull(qnbase("Q15")) Then '如果为空

                T15.Text = ""
            Else
                T15.Text = qnbase("Q15")
            End If

            If IsDBNull(qnbase("Q16")) Then '如果为空

                T16.Text = ""
            Else
                T16.Text = qnbase("Q16")
            End If


            ' Q144 is the only text column here with a non-empty default: null shows "全部". A
            ' stored empty string still gives empty text, because only null is replaced.
            If IsDBNull(qnbase("Q144")) Then '如果为空

                T144.Text = "全部"
            Else
                T144.Text = qnbase("Q144")
            End If

            ' T20 is filled by the plain text rule.
            If IsDBNull(qnbase("Q20")) Then '如果为空

                T20.Text = ""
            Else
                T20.Text = qnbase("Q20")
            End If


            ' This Try covers the whole B21 font block. Any failure inside it is swallowed, and
            ' B21 keeps whatever it had when the exception was thrown.
            Try

                ' The default, used for null or an empty string, is black text in 宋体, 42, bold, in
                ' points, with charset byte 134.
                If IsDBNull(qnbase("Q21")) Then '如果为空
                    B21.ForeColor = Color.Black
                    B21.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                Else
                    If qnbase("Q21") = "" Then '如果为空
                        B21.ForeColor = Color.Black
                        B21.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                    Else


                        ' Q21 packs ten comma-separated fields: HTML colour, family name, size,
                        ' GraphicsUnit number, GDI charset byte, vertical-font flag, then bold,
                        ' italic, underline and strikeout flags, each set by "1". For example,
                        ' "#0000FF,宋体,36,3,134,False,1,0,1,0" gives blue 36-point text (unit 3 is
                        ' GraphicsUnit.Point), bold and underlined.
                        Dim ziDuan() As Object = Split(qnbase("Q21"), ",")
                        ' With fewer than ten fields, the first missing index throws
                        ' IndexOutOfRangeException before anything is assigned, so B21 keeps its
                        ' old colour and font. Fields after the tenth are ignored.
                        Dim Q21_1 As String = ziDuan(0)
                        Dim Q21_2 As String = ziDuan(1)
                        Dim Q21_3 As String = ziDuan(2)
                        Dim Q21_4 As String = ziDuan(3)
                        Dim Q21_5 As String = ziDuan(4)
                        Dim Q21_6 As String = ziDuan(5)
                        Dim Q21_7 As String = ziDuan(6)
                        Dim Q21_8 As String = ziDuan(7)
                        Dim Q21_9 As String = ziDuan(8)
                        Dim Q21_10 As String = ziDuan(9)

                        ' FromHtml accepts forms such as "#RRGGBB" or a colour name. The colour is
                        ' set before the font is built, so a bad family name further on leaves B21
                        ' with the new colour but its old font.
                        Dim myColor As Color = ColorTranslator.FromHtml(Q21_1)
                        B21.ForeColor = myColor
                        ' A family name that is not installed makes FontFamily throw
                        ' ArgumentException, which the outer Catch absorbs.
                        Dim fml As New FontFamily(Q21_2)
                        Dim fs As FontStyle = FontStyle.Regular
                        ' Each flag string is compared with the number 1 after conversion, so "1"
                        ' sets the style and "0" does not. Non-numeric text throws and ends the
                        ' block. The styles combine with Or, so any mix of the four can be set.
                        If Q21_7 = 1 Then fs = fs Or FontStyle.Bold
                        If Q21_8 = 1 Then fs = fs Or FontStyle.Italic
                        If Q21_9 = 1 Then fs = fs Or FontStyle.Underline
                        If Q21_10 = 1 Then fs = fs Or FontStyle.Strikeout
                        ' The unit number is converted with CInt and stored in the enum directly;
                        ' for example, "3" becomes GraphicsUnit.Point.
                        Dim gu As GraphicsUnit = CInt(Q21_4)
                        ' CByte throws OverflowException for a charset above 255. CBool accepts
                        ' "True"/"False" or numeric text, where any non-zero number gives True.
                        B21.Font = New Font(fml, CSng(Q21_3), fs, gu, CByte(Q21_5), CBool(Q21_6))
                    End If
                End If
            Catch ex As Exception
            End Try


            '终端机说明
            If IsDBNull(qnbase("Q22")) Then '如果为空
                ' Checkbox columns use "0" to mean checked. Null, "1" or any other value leaves
                ' T22 unchecked.
                T22.Checked = False
            Else
                If qnbase("Q22") = "0" Then '如果不为空
                    T22.Checked = True
                Else
                    T22.Checked = False
                End If
            End If

            ' T23 to T25 are plain text columns.
            If IsDBNull(qnbase("Q23")) Then '如果为空

                T23.Text = ""
            Else
                T23.Text = qnbase("Q23")
            End If

            If IsDBNull(qnbase("Q24")) Then '如果为空

                T24.Text = ""
            Else
                T24.Text = qnbase("Q24")
            End If

            If IsDBNull(qnbase("Q25")) Then '如果为空

                T25.Text = ""
            Else
                T25.Text = qnbase("Q25")
            End If

            ' B26 is set up from Q26 exactly as B21 is from Q21, with its own Try, so a bad Q21
            ' does not stop B26 from loading.
            Try

                If IsDBNull(qnbase("Q26")) Then '如果为空
                    B26.ForeColor = Color.Black
                    B26.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                Else
                    If qnbase("Q26") = "" Then '如果为空
                        B26.ForeColor = Color.Black
                        B26.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                    Else


                        ' Q26_1 to Q26_10 hold the ten fields of Q26, in the order given for Q21.
                        Dim ziDuan() As Object = Split(qnbase("Q26"), ",")
                        Dim Q26_1 As String = ziDuan(0)
                        Dim Q26_2 As String = ziDuan(1)
                        Dim Q26_3 As String = ziDuan(2)
                        Dim Q26_4 As String = ziDuan(3)
                        Dim Q26_5 As String = ziDuan(4)
                        Dim Q26_6 As String = ziDuan(5)
                        Dim Q26_7 As String = ziDuan(6)
                        Dim Q26_8 As String = ziDuan(7)
                        Dim Q26_9 As String = ziDuan(8)
                        Dim Q26_10 As String = ziDuan(9)

                        ' As with B21, the colour is applied before the family is checked, so a
                        ' bad name in the second field gives a recoloured label with its old font.
                        Dim myColor As Color = ColorTranslator.FromHtml(Q26_1)
                        B26.ForeColor = myColor
                        Dim fml As New FontFamily(Q26_2)
                        Dim fs As FontStyle = FontStyle.Regular
                        If Q26_7 = 1 Then fs = fs Or FontStyle.Bold
                        If Q26_8 = 1 Then fs = fs Or FontStyle.Italic
                        If Q26_9 = 1 Then fs = fs Or FontStyle.Underline
                        If Q26_10 = 1 Then fs = fs Or FontStyle.Strikeout
                        Dim gu As GraphicsUnit = CInt(Q26_4)
                        B26.Font = New Font(fml, CSng(Q26_3), fs, gu, CByte(Q26_5), CBool(Q26_6))
                    End If
                End If
            Catch ex As Exception
            End Try


            ' T27 is checked only when Q27 is exactly "0".
            If IsDBNull(qnbase("Q27")) Then '如果为空
                T27.Checked = False
            Else
                If qnbase("Q27") = "0" Then '如果不为空
                    T27.Checked = True
                Else
                    T27.Checked = False
                End If
            End If

            ' T28 and T29 are plain text columns.
            If IsDBNull(qnbase("Q28")) Then '如果为空

                T28.Text = ""
            Else
                T28.Text = qnbase("Q28")
            End If

            If IsDBNull(qnbase("Q29")) Then '如果为空

                T29.Text = ""
            Else
                T29.Text = qnbase("Q29")
            End If


            ' T30 and T31 use the same "0"-means-checked rule. A null column and a "1" both leave
            ' them unchecked.
            If IsDBNull(qnbase("Q30")) Then '如果为空
                T30.Checked = False
            Else
                If qnbase("Q30") = "0" Then '如果不为空
                    T30.Checked = True
                Else
                    T30.Checked = False
                End If
            End If

            If IsDBNull(qnbase("Q31")) Then '如果为空
                T31.Checked = False
            Else
                If qnbase("Q31") = "0" Then '如果不为空
                    T31.Checked = True
                Else
                    T31.Checked = False
                End If
            End If

            ' Q104 and Q105 are read between Q31 and Q32 rather than in numeric order. This makes
            ' no difference, since each block sets only its own checkbox.
            If IsDBNull(qnbase("Q104")) Then '如果为空
                T104.Checked = False
            Else
                If qnbase("Q104") = "0" Then '如果不为空
                    T104.Checked = True
                Else
                    T104.Checked = False
                End If
            End If


            If IsDBNull(qnbase("Q105")) Then '如果为空
                T105.Checked = False
            Else
                If qnbase("Q105") = "0" Then '如果不为空
                    T105.Checked = True
                Else
                    T105.Checked = False
                End If
            End If

            ' T32 and T33 are plain text columns.
            If IsDBNull(qnbase("Q32")) Then '如果为空

                T32.Text = ""
            Else
                T32.Text = qnbase("Q32")
            End If

            If IsDBNull(qnbase("Q33")) Then '如果为空

                T33.Text = ""
            Else
                T33.Text = qnbase("Q33")
            End If

            ' T34 is checked for "0" and unchecked otherwise, including when the column is null.
            If IsDBNull(qnbase("Q34")) Then '如果为空

                T34.Checked = False
            Else
                If qnbase("Q34") = "0" Then '如果不为空
                    T34.Checked = True
                Else
                    T34.Checked = False
                End If
            End If

            ' T35 is filled by the plain text rule.
            If IsDBNull(qnbase("Q35")) Then '如果为空
                T35.Text = ""
            Else
                T35.Text = qnbase("Q35")
            End If

            ' T36 follows the "0"-means-checked rule.
            If IsDBNull(qnbase("Q36")) Then '如果为空

                T36.Checked = False
            Else
                If qnbase("Q36") = "0" Then '如果不为空
                    T36.Checked = True
                Else
                    T36.Checked = False
                End If
            End If

            ' T37 to T41 are plain text columns.
            If IsDBNull(qnbase("Q37")) Then '如果为空
                T37.Text = ""
            Else
                T37.Text = qnbase("Q37")
            End If

            If IsDBNull(qnbase("Q38")) Then '如果为空
                T38.Text = ""
            Else
                T38.Text = qnbase("Q38")
            End If

            If IsDBNull(qnbase("Q39")) Then '如果为空
                T39.Text = ""
            Else
                T39.Text = qnbase("Q39")
            End If

            If IsDBNull(qnbase("Q40")) Then '如果为空
                T40.Text = ""
            Else
                T40.Text = qnbase("Q40")
            End If

            If IsDBNull(qnbase("Q41")) Then '如果为空
                T41.Text = ""
            Else
                T41.Text = qnbase("Q41")
            End If

            ' T42 and T43 get their text whether or not the Q13 block above disabled them; Enabled
            ' does not block setting Text.
            If IsDBNull(qnbase("Q42")) Then '如果为空
                T42.Text = ""
            Else

                T42.Text = qnbase("Q42")
            End If

            If IsDBNull(qnbase("Q43")) Then '如果为空
                T43.Text = ""
            Else
                T43.Text = qnbase("Q43")
            End If

            ' T44 is filled by the plain text rule.
            If IsDBNull(qnbase("Q44")) Then '如果为空
                T44.Text = ""
            Else
                T44.Text = qnbase("Q44")
            End If

            ' T45 and T46 are checkbox columns where only "0" checks the box.
            If IsDBNull(qnbase("Q45")) Then '如果为空
                T45.Checked = False
            Else
                If qnbase("Q45") = "0" Then '如果不为空
                    T45.Checked = True
                Else
                    T45.Checked = False
                End If
            End If

            If IsDBNull(qnbase("Q46")) Then '如果为空
                T46.Checked = False
            Else
                If qnbase("Q46") = "0" Then '如果不为空
                    T46.Checked = True
                Else
                    T46.Checked = False
                End If
            End If

            ' T47 and T48 are plain text columns.
            If IsDBNull(qnbase("Q47")) Then '如果为空
                T47.Text = ""
            Else
                T47.Text = qnbase("Q47")
            End If

            If IsDBNull(qnbase("Q48")) Then '如果为空
                T48.Text = ""
            Else
                T48.Text = qnbase("Q48")
            End If

            ' Q49 goes to Button2, loaded relative to the program folder and shrunk by 2 pixels
            ' each way.
            If IsDBNull(qnbase("Q49")) Then '如果为空
            Else

                Try

                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q49"))
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button2.Width - 2, Button2.Height - 2)
                    img.Dispose()
                    Button2.Image = copyimage
                Catch eb
                End Try
            End If


            ' T50 and T51 are plain text columns.
            If IsDBNull(qnbase("Q50")) Then '如果为空
                T50.Text = ""
            Else
                T50.Text = qnbase("Q50")
            End If

            If IsDBNull(qnbase("Q51")) Then '如果为空
                T51.Text = ""
            Else
                T51.Text = qnbase("Q51")
            End If

            ' Q52 goes to Button3. A failure is swallowed and leaves the button's image unchanged.
            If IsDBNull(qnbase("Q52")) Then '如果为空
            Else
                Try
                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q52"))
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button3.Width - 2, Button3.Height - 2)
                    img.Dispose()
                    Button3.Image = copyimage
                Catch eb
                End Try
            End If

            ' T53 to T56 are plain text columns.
            If IsDBNull(qnbase("Q53")) Then '如果为空
                T53.Text = ""
            Else
                T53.Text = qnbase("Q53")
            End If

            If IsDBNull(qnbase("Q54")) Then '如果为空
                T54.Text = ""
            Else
                T54.Text = qnbase("Q54")
            End If

            If IsDBNull(qnbase("Q55")) Then '如果为空
                T55.Text = ""
            Else
                T55.Text = qnbase("Q55")
            End If

            If IsDBNull(qnbase("Q56")) Then '如果为空
                T56.Text = ""
            Else
                T56.Text = qnbase("Q56")
            End If

            ' T57 is checked only when Q57 is exactly "0".
            If IsDBNull(qnbase("Q57")) Then '如果为空
                T57.Checked = False
            Else
                If qnbase("Q57") = "0" Then '如果不为空
                    T57.Checked = True
                Else
                    T57.Checked = False
                End If
            End If

            ' Q127, Q128 and Q106 follow the same checkbox rule, and each sets only its own
            ' control.
            If IsDBNull(qnbase("Q127")) Then '如果为空
                T127.Checked = False
            Else
                If qnbase("Q127") = "0" Then '如果不为空
                    T127.Checked = True
                Else
                    T127.Checked = False
                End If
            End If

            If IsDBNull(qnbase("Q128")) Then '如果为空
                T128.Checked = False
            Else
                If qnbase("Q128") = "0" Then '如果不为空
                    T128.Checked = True
                Else
                    T128.Checked = False
                End If
            End If

            If IsDBNull(qnbase("Q106")) Then '如果为空
                T106.Checked = False
            Else
                If qnbase("Q106") = "0" Then '如果不为空
                    T106.Checked = True
                Else
                    T106.Checked = False
                End If
            End If


            ' Q58 goes to Button4 by the shared image steps.
            If IsDBNull(qnbase("Q58")) Then '如果为空
            Else
                Try
                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q58"))
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button4.Width - 2, Button4.Height - 2)
                    img.Dispose()
                    Button4.Image = copyimage
                Catch eb
                End Try
            End If

            ' Q8 to Q11 go to Button11, Button16, Button20 and Button22 in that order. The button
            ' numbers do not follow the column numbers, so the pairing has to be kept as written.
            If IsDBNull(qnbase("Q8")) Then '如果为空
            Else
                Try
                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q8"))
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button11.Width - 2, Button11.Height - 2)
                    img.Dispose()
                    Button11.Image = copyimage
                Catch eb
                End Try
            End If

            If IsDBNull(qnbase("Q9")) Then '如果为空
            Else
                Try
                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q9"))
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button16.Width - 2, Button16.Height - 2)
                    img.Dispose()
                    Button16.Image = copyimage
                Catch eb
                End Try
            End If

            If IsDBNull(qnbase("Q10")) Then '如果为空
            Else
                Try
                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q10"))
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button20.Width - 2, Button20.Height - 2)
                    img.Dispose()
                    Button20.Image = copyimage
                Catch eb
                End Try
            End If

            If IsDBNull(qnbase("Q11")) Then '如果为空
            Else
                Try
                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q11"))
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button22.Width - 2, Button22.Height - 2)
                    img.Dispose()
                    Button22.Image = copyimage
                Catch eb
                End Try
            End If

            ' T59 to T62 are plain text columns.
            If IsDBNull(qnbase("Q59")) Then '如果为空
                T59.Text = ""
            Else
                T59.Text = qnbase("Q59")
            End If

            If IsDBNull(qnbase("Q60")) Then '如果为空
                T60.Text = ""
            Else
                T60.Text = qnbase("Q60")
            End If


            If IsDBNull(qnbase("Q61")) Then '如果为空
                T61.Text = ""
            Else
                T61.Text = qnbase("Q61")
            End If

            If IsDBNull(qnbase("Q62")) Then '如果为空
                T62.Text = ""
            Else
                T62.Text = qnbase("Q62")
            End If


            ' T63 follows the "0"-means-checked rule.
            If IsDBNull(qnbase("Q63")) Then '如果为空
                T63.Checked = False
            Else
                If qnbase("Q63") = "0" Then '如果不为空
                    T63.Checked = True
                Else
                    T63.Checked = False
                End If
            End If

            ' Q64 uses the ten-field font format, but it is applied to the control T64 rather than
            ' a B control. Its failure cases are the same as for B21.
            Try

                If IsDBNull(qnbase("Q64")) Then '如果为空
                    T64.ForeColor = Color.Black
                    T64.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                Else
                    ' The default used for null or empty is again black 宋体, 42 points, bold,
                    ' charset byte 134.
                    If qnbase("Q64") = "" Then '如果为空
                        T64.ForeColor = Color.Black
                        T64.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                    Else


                        ' Q64_1 to Q64_10 hold the ten fields of Q64, in the order given for Q21.
                        Dim ziDuan() As Object = Split(qnbase("Q64"), ",")
                        Dim Q64_1 As String = ziDuan(0)
                        Dim Q64_2 As String = ziDuan(1)
                        Dim Q64_3 As String = ziDuan(2)
                        Dim Q64_4 As String = ziDuan(3)
                        Dim Q64_5 As String = ziDuan(4)
                        Dim Q64_6 As String = ziDuan(5)
                        Dim Q64_7 As String = ziDuan(6)
                        Dim Q64_8 As String = ziDuan(7)
                        Dim Q64_9 As String = ziDuan(8)
                        Dim Q64_10 As String = ziDuan(9)

                        ' As in the blocks above, T64's colour is set before the family is built,
                        ' so a failing family leaves the new colour in place.
                        Dim myColor As Color = ColorTranslator.FromHtml(Q64_1)
                        T64.ForeColor = myColor
                        Dim fml As New FontFamily(Q64_2)
                        Dim fs As FontStyle = FontStyle.Regular
                        If Q64_7 = 1 Then fs = fs Or FontStyle.Bold
                        If Q64_8 = 1 Then fs = fs Or FontStyle.Italic
                        If Q64_9 = 1 Then fs = fs Or FontStyle.Underline
                        If Q64_10 = 1 Then fs = fs Or FontStyle.Strikeout
                        Dim gu As GraphicsUnit = CInt(Q64_4)
                        T64.Font = New Font(fml, CSng(Q64_3), fs, gu, CByte(Q64_5), CBool(Q64_6))
                    End If
                End If
            Catch ex As Exception
            End Try

            ' T65 and T66 are plain text columns.
            If IsDBNull(qnbase("Q65")) Then '如果为空
                T65.Text = ""
            Else
                T65.Text = qnbase("Q65")
            End If

            If IsDBNull(qnbase("Q66")) Then '如果为空
                T66.Text = ""
            Else
                T66.Text = qnbase("Q66")
            End If

            ' Q67 goes to Button5 by the shared image steps.
            If IsDBNull(qnbase("Q67")) Then '如果为空
            Else
                Try
                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q67"))
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button5.Width - 2, Button5.Height - 2)
                    img.Dispose()
                    Button5.Image = copyimage
                Catch eb
                End Try
            End If


            ' T68 to T71 are plain text columns.
            If IsDBNull(qnbase("Q68")) Then '如果为空
                T68.Text = ""
            Else
                T68.Text = qnbase("Q68")
            End If

            If IsDBNull(qnbase("Q69")) Then '如果为空
                T69.Text = ""
            Else
                T69.Text = qnbase("Q69")
            End If

            If IsDBNull(qnbase("Q70")) Then '如果为空
                T70.Text = ""
            Else
                T70.Text = qnbase("Q70")
            End If

            If IsDBNull(qnbase("Q71")) Then '如果为空
                T71.Text = ""
            Else
                T71.Text = qnbase("Q71")
            End If

            ' T72 to T74 are checkbox columns where only "0" checks the box.
            If IsDBNull(qnbase("Q72")) Then '如果为空
                T72.Checked = False
            Else
                If qnbase("Q72") = "0" Then '如果不为空
                    T72.Checked = True
                Else
                    T72.Checked = False
                End If
            End If


            If IsDBNull(qnbase("Q73")) Then '如果为空
                T73.Checked = False
            Else
                If qnbase("Q73") = "0" Then '如果不为空
                    T73.Checked = True
                Else
                    T73.Checked = False
                End If
            End If

            If IsDBNull(qnbase("Q74")) Then '如果为空
                T74.Checked = False
            Else
                If qnbase("Q74") = "0" Then '如果不为空
                    T74.Checked = True
                Else
                    T74.Checked = False
                End If
            End If

            ' Q75 goes to Button8, and Q137 to Button21 just after it. Each has its own Try, so
            ' one bad file does not stop the other.
            If IsDBNull(qnbase("Q75")) Then '如果为空
            Else
                Try
                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q75"))
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button8.Width - 2, Button8.Height - 2)
                    img.Dispose()
                    Button8.Image = copyimage
                Catch eb
                End Try
            End If

            If IsDBNull(qnbase("Q137")) Then '如果为空
            Else
                Try
                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q137"))
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button21.Width - 2, Button21.Height - 2)
                    img.Dispose()
                    Button21.Image = copyimage
                Catch eb
                End Try
            End If

            ' T76 follows the "0"-means-checked rule.
            If IsDBNull(qnbase("Q76")) Then '如果为空
                T76.Checked = False
            Else
                If qnbase("Q76") = "0" Then '如果不为空
                    T76.Checked = True
                Else
                    T76.Checked = False
                End If
            End If

            ' Q77 goes to Button7 by the shared image steps.
            If IsDBNull(qnbase("Q77")) Then '如果为空
            Else
                Try
                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q77"))
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button7.Width - 2, Button7.Height - 2)
                    img.Dispose()
                    Button7.Image = copyimage
                Catch eb
                End Try
            End If

            ' T78 to T81 are plain text columns.
            If IsDBNull(qnbase("Q78")) Then '如果为空
                T78.Text = ""
            Else
                T78.Text = qnbase("Q78")
            End If

            If IsDBNull(qnbase("Q79")) Then '如果为空
                T79.Text = ""
            Else
                T79.Text = qnbase("Q79")
            End If

            If IsDBNull(qnbase("Q80")) Then '如果为空
                T80.Text = ""
            Else
                T80.Text = qnbase("Q80")
            End If

            If IsDBNull(qnbase("Q81")) Then '如果为空
                T81.Text = ""
            Else
                T81.Text = qnbase("Q81")
            End If

            ' T82 is checked only when Q82 is exactly "0".
            If IsDBNull(qnbase("Q82")) Then '如果为空
                T82.Checked = False
            Else
                If qnbase("Q82") = "0" Then '如果不为空
                    T82.Checked = True
                Else
                    T82.Checked = False
                End If
            End If


            ' Q83 goes to Button6 by the shared image steps.
            If IsDBNull(qnbase("Q83")) Then '如果为空
            Else
                Try
                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q83"))
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button6.Width - 2, Button6.Height - 2)
                    img.Dispose()
                    Button6.Image = copyimage
                Catch eb
                End Try
            End If



            ' T84 to T87 are plain text columns.
            If IsDBNull(qnbase("Q84")) Then '如果为空
                T84.Text = ""
            Else
                T84.Text = qnbase("Q84")
            End If

            If IsDBNull(qnbase("Q85")) Then '如果为空
                T85.Text = ""
            Else
                T85.Text = qnbase("Q85")
            End If

            If IsDBNull(qnbase("Q86")) Then '如果为空
                T86.Text = ""
            Else
                T86.Text = qnbase("Q86")
            End If

            If IsDBNull(qnbase("Q87")) Then '如果为空
                T87.Text = ""
            Else
                T87.Text = qnbase("Q87")
            End If

            ' T88 follows the "0"-means-checked rule.
            If IsDBNull(qnbase("Q88")) Then '如果为空
                T88.Checked = False
            Else
                If qnbase("Q88") = "0" Then '如果不为空
                    T88.Checked = True
                Else
                    T88.Checked = False
                End If
            End If


            ' T89 is filled by the plain text rule.
            If IsDBNull(qnbase("Q89")) Then '如果为空
                T89.Text = ""
            Else
                T89.Text = qnbase("Q89")
            End If



            ' Q90 is applied to T90 in the ten-field font format, wrapped in its own Try.
            Try

                If IsDBNull(qnbase("Q90")) Then '如果为空
                    T90.ForeColor = Color.Black
                    T90.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                Else
                    If qnbase("Q90") = "" Then '如果为空
                        T90.ForeColor = Color.Black
                        T90.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                    Else


                        ' Q90_1 to Q90_10 hold the ten fields of Q90, in the order given for Q21.
                        Dim ziDuan() As Object = Split(qnbase("Q90"), ",")
                        Dim Q90_1 As String = ziDuan(0)
                        Dim Q90_2 As String = ziDuan(1)
                        Dim Q90_3 As String = ziDuan(2)
                        Dim Q90_4 As String = ziDuan(3)
                        Dim Q90_5 As String = ziDuan(4)
                        Dim Q90_6 As String = ziDuan(5)
                        Dim Q90_7 As String = ziDuan(6)
                        Dim Q90_8 As String = ziDuan(7)
                        Dim Q90_9 As String = ziDuan(8)
                        Dim Q90_10 As String = ziDuan(9)

                        Dim myColor As Color = ColorTranslator.FromHtml(Q90_1)
                        T90.ForeColor = myColor
                        Dim fml As New FontFamily(Q90_2)
                        Dim fs As FontStyle = FontStyle.Regular
                        If Q90_7 = 1 Then fs = fs Or FontStyle.Bold
                        If Q90_8 = 1 Then fs = fs Or FontStyle.Italic
                        If Q90_9 = 1 Then fs = fs Or FontStyle.Underline
                        If Q90_10 = 1 Then fs = fs Or FontStyle.Strikeout
                        Dim gu As GraphicsUnit = CInt(Q90_4)
                        T90.Font = New Font(fml, CSng(Q90_3), fs, gu, CByte(Q90_5), CBool(Q90_6))
                    End If
                End If
            Catch ex As Exception
            End Try

            ' T91 and T92 are plain text columns.
            If IsDBNull(qnbase("Q91")) Then '如果为空
                T91.Text = ""
            Else
                T91.Text = qnbase("Q91")
            End If

            If IsDBNull(qnbase("Q92")) Then '如果为空
                T92.Text = ""
            Else
                T92.Text = qnbase("Q92")
            End If


            ' T93 is checked only when Q93 is exactly "0".
            If IsDBNull(qnbase("Q93")) Then '如果为空
                T93.Checked = False
            Else
                If qnbase("Q93") = "0" Then '如果不为空
                    T93.Checked = True
                Else
                    T93.Checked = False
                End If
            End If

            ' Q94 is applied to T94 in the same ten-field font format. A bad value leaves T94 as
            ' it was, or recoloured only if the failure comes after the colour step.
            Try

                If IsDBNull(qnbase("Q94")) Then '如果为空
                    T94.ForeColor = Color.Black
                    T94.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                Else
                    If qnbase("Q94") = "" Then '如果为空
                        T94.ForeColor = Color.Black
                        T94.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                    Else


                        ' Q94_1 to Q94_10 hold the ten fields of Q94, in the order given for Q21.
                        Dim ziDuan() As Object = Split(qnbase("Q94"), ",")
                        Dim Q94_1 As String = ziDuan(0)
                        Dim Q94_2 As String = ziDuan(1)
                        Dim Q94_3 As String = ziDuan(2)
                        Dim Q94_4 As String = ziDuan(3)
                        Dim Q94_5 As String = ziDuan(4)
                        Dim Q94_6 As String = ziDuan(5)
                        Dim Q94_7 As String = ziDuan(6)
                        Dim Q94_8 As String = ziDuan(7)
                        Dim Q94_9 As String = ziDuan(8)
                        Dim Q94_10 As String = ziDuan(9)

                        Dim myColor As Color = ColorTranslator.FromHtml(Q94_1)
                        T94.ForeColor = myColor
                        Dim fml As New FontFamily(Q94_2)
                        Dim fs As FontStyle = FontStyle.Regular
                        If Q94_7 = 1 Then fs = fs Or FontStyle.Bold
                        If Q94_8 = 1 Then fs = fs Or FontStyle.Italic
                        If Q94_9 = 1 Then fs = fs Or FontStyle.Underline
                        If Q94_10 = 1 Then fs = fs Or FontStyle.Strikeout
                        Dim gu As GraphicsUnit = CInt(Q94_4)
                        T94.Font = New Font(fml, CSng(Q94_3), fs, gu, CByte(Q94_5), CBool(Q94_6))
                    End If
                End If
            Catch ex As Exception
            End Try

            ' T95 and T96 are plain text columns.
            If IsDBNull(qnbase("Q95")) Then '如果为空
                T95.Text = ""
            Else
                T95.Text = qnbase("Q95")
            End If

            If IsDBNull(qnbase("Q96")) Then '如果为空
                T96.Text = ""
            Else
                T96.Text = qnbase("Q96")
            End If


            ' T97 follows the "0"-means-checked rule.
            If IsDBNull(qnbase("Q97")) Then '如果为空
                T97.Checked = False
            Else
                If qnbase("Q97") = "0" Then '如果不为空
                    T97.Checked = True
                Else
                    T97.Checked = False
                End If
            End If

            ' T98 to T103 are plain text columns.
            If IsDBNull(qnbase("Q98")) Then '如果为空
                T98.Text = ""
            Else
                T98.Text = qnbase("Q98")
            End If

            If IsDBNull(qnbase("Q99")) Then '如果为空
                T99.Text = ""
            Else
                T99.Text = qnbase("Q99")
            End If

            If IsDBNull(qnbase("Q100")) Then '如果为空
                T100.Text = ""
            Else
                T100.Text = qnbase("Q100")
            End If

            If IsDBNull(qnbase("Q101")) Then '如果为空
                T101.Text = ""
            Else
                T101.Text = qnbase("Q101")
            End If

            If IsDBNull(qnbase("Q102")) Then '如果为空
                T102.Text = ""
            Else
                T102.Text = qnbase("Q102")
            End If

            If IsDBNull(qnbase("Q103")) Then '如果为空
                T103.Text = ""
            Else
                T103.Text = qnbase("Q103")
            End If

            ' T121 is checked only when Q121 is exactly "0".
            If IsDBNull(qnbase("Q121")) Then '如果为空
                T121.Checked = False
            Else
                If qnbase("Q121") = "0" Then '如果不为空
                    T121.Checked = True
                Else
                    T121.Checked = False
                End If
            End If

            ' Q122 goes to Button12, the last image column read here.
            If IsDBNull(qnbase("Q122")) Then '如果为空
            Else
                Try
                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/" & qnbase("Q122"))
                    Dim copyimage As Image = New System.Drawing.Bitmap(img, Button12.Width - 2, Button12.Height - 2)
                    img.Dispose()
                    Button12.Image = copyimage
                Catch eb
                End Try
            End If


            ' T123 to T126 are the last plain text columns. A null value gives empty text, as for
            ' every plain text column above.
            If IsDBNull(qnbase("Q123")) Then '如果为空
                T123.Text = ""
            Else
                T123.Text = qnbase("Q123")
            End If

            If IsDBNull(qnbase("Q124")) Then '如果为空
                T124.Text = ""
            Else
                T124.Text = qnbase("Q124")
            End If

            If IsDBNull(qnbase("Q125")) Then '如果为空
                T125.Text = ""
            Else
                T125.Text = qnbase("Q125")
            End If

            If IsDBNull(qnbase("Q126")) Then '如果为空
                T126.Text = ""
            Else
                T126.Text = qnbase("Q126")
            End If


        End If
        ' The reader is closed before the connection. Every value has already been copied into a
        ' control, so nothing uses the reader afterwards; setting myconn to Nothing only drops the
        ' local reference.
        qnbase.Close()
        myconn.Close()
        myconn = Nothing
        ' ShowJX built the prize rows before T16 was read, so their mode follows T16 only now.
        ShowJXGL()

        ' isFirstPostBack turns True only after every control and ShowJXGL are done.
        isFirstPostBack = True
    End Sub

End Class
