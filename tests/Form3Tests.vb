''' <summary>
''' Checks the draw screen. Each test puts prizes straight into jiangxiang and opens Form3 from
''' Form1's Pb with the registration flag set. It then raises key events or clicks and reads the
''' wins in zhongjiang and the quantities left in jiangxiang. In these tests one press starts the
''' board and the next stops it, so most draws take two.
''' </summary>
Public Class Form3Tests
    ' Shows Form1, sets its registration state and opens the draw screen with 启动抽奖.
    Private Function DrawScreen(ByVal registered As Boolean) As Form3
        Dim f1 As Form1 = Global.全能转盘抽奖.My.MyProject.Forms.Form1
        f1.Show()
        f1.ZhuCeBool = registered
        Click(f1.Pb)
        Return Global.全能转盘抽奖.My.MyProject.Forms.Form3
    End Function

    Private Sub Key(ByVal f As Form, ByVal k As Keys)
        Raise(f, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    ' The text the screen shows over the board.
    Private Function Shown(ByVal f As Form3) As String
        Return GetType(Form3).GetField("TiShi", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    ' A prize as Form2's 增加新奖项 makes it, with weight q4, quantity left q5 and shortcut key q7.
    Private Function Prize(ByVal name As String, ByVal q4 As Integer, ByVal q5 As Integer, Optional ByVal q7 As String = "") As Long
        Sql("insert into jiangxiang(Q1,Q3,Q4,Q5,Q7,Q8,Q11) values(?,'sound\zhong.wav',?,?,?,9999,'images\sys\tww.png')", name, q4, q5, q7)
        Return Sql("select max(Q0) from jiangxiang")
    End Function

    <Fact>
    Public Sub DrawsARemainingPrizeRecordsItAndEscCloses()
        ' With nothing left of 一等奖, 二等奖 is the only prize the draw can stop on.
        Prize("一等奖", 0, 0)
        Dim b As Long = Prize("二等奖", 0, 1)
        Dim f As Form3 = DrawScreen(False)
        Assert.True(f.Visible)
        Key(f, Keys.Space)
        Key(f, Keys.Space)
        Assert.Equal(1L, Sql("select count(*) from zhongjiang"))
        Assert.Equal("二等奖", Sql("select Q1 from zhongjiang"))
        Assert.Equal(b, Sql("select Q2 from zhongjiang"))
        ' Q3 begins with the day of the draw, written as yyyy-MM-dd.
        Assert.Equal(Format(Now, "yyyy-MM-dd"), Left(Sql("select Q3 from zhongjiang"), 10))
        Assert.Equal(0L, Sql("select Q5 from jiangxiang where Q0=?", b))
        Key(f, Keys.Escape)
        Assert.True(f.IsDisposed)
        ' Esc disposed the screen, so Pb opens a new Form3. That screen has no prize left to draw
        ' and says so.
        Click(Global.全能转盘抽奖.My.MyProject.Forms.Form1.Pb)
        Dim f2 As Form3 = Global.全能转盘抽奖.My.MyProject.Forms.Form3
        Assert.True(f2.Visible)
        Assert.Equal("没有可以抽取的奖项", Shown(f2))
    End Sub

    <Fact>
    Public Sub ByProbabilityDrawsByWeightKeepsTheQuantityAndNamesThePrize()
        Sql("update qnbase set Q16='按概率出奖' where Q0=1")
        Prize("一等奖", 0, 5)
        ' With weights of 0 against 3, 二等奖 is the one drawn, and in this mode its quantity stays
        ' at 2.
        Dim b As Long = Prize("二等奖", 3, 2)
        Dim f As Form3 = DrawScreen(True)
        Key(f, Keys.Enter)
        Key(f, Keys.Enter)
        Assert.Equal("二等奖", Sql("select Q1 from zhongjiang"))
        Assert.Equal(2L, Sql("select Q5 from jiangxiang where Q0=?", b))
    End Sub

    <Fact>
    Public Sub TrialDrawsOnlyFromTheFirstThreePrizesEvenByShortcutKey()
        Prize("一", 0, 1)
        Prize("二", 0, 0)
        Prize("三", 0, 0)
        Dim d As Long = Prize("四", 0, 5, "d")
        Dim f As Form3 = DrawScreen(False)
        Key(f, Keys.Space)
        ' During the trial, D does not stop on 四, the fourth prize. The next Space stops on 一, the
        ' only one of the first three with a quantity.
        Key(f, Keys.D)
        Assert.Equal(0L, Sql("select count(*) from zhongjiang"))
        Key(f, Keys.Space)
        Assert.Equal("一", Sql("select Q1 from zhongjiang"))
        Key(f, Keys.Space)
        ' With 一 used up, the first three prizes hold nothing, and a further Space records no win.
        Assert.Equal("没有可以抽取的奖项", Shown(f))
        Key(f, Keys.Space)
        Assert.Equal(1L, Sql("select count(*) from zhongjiang"))
        Global.全能转盘抽奖.My.MyProject.Forms.Form1.ZhuCeBool = True
        ' Once registered, Space and then D stop on 四, and its quantity falls from 5 to 4.
        Key(f, Keys.Space)
        Key(f, Keys.D)
        Assert.Equal("四", Sql("select Q1 from zhongjiang order by Q0 desc"))
        Assert.Equal(4L, Sql("select Q5 from jiangxiang where Q0=?", d))
    End Sub

    <Fact>
    Public Sub StopsByItselfWhenAutoStopIsOn()
        Sql("update qnbase set Q106='0', Q14='0' where Q0=1")
        Prize("一", 0, 1)
        Dim f As Form3 = DrawScreen(False)
        Key(f, Keys.Space)
        ' Pump(500) gives the screen's timers time to run. With these settings the board stops and
        ' records the win without a second key.
        Pump(500)
        Assert.Equal("一", Sql("select Q1 from zhongjiang"))
    End Sub

    ' A one-colour picture saved under the program folder; gives back the path as Form2 stores it.
    Private Function Picture(ByVal name As String, ByVal c As Color) As String
        IO.Directory.CreateDirectory(Application.StartupPath & "/images/tu")
        Dim b As New Bitmap(40, 20)
        Graphics.FromImage(b).Clear(c)
        b.Save(Application.StartupPath & "/images/tu/" & name, Imaging.ImageFormat.Png)
        ' The returned path starts with '/' and is relative to the program folder, where the
        ' picture was saved.
        Return "/images/tu/" & name
    End Function

    <Fact>
    Public Sub TheButtonDrawsAndTheLogoShowsWhereSet()
        Sql("update qnbase set Q108='sound\zhong.wav', Q57='0', Q58=?, Q59='90', Q60='30', Q61='500', Q62='20', Q121='0', Q122=?, Q125='7', Q126='c' where Q0=1", Picture("an.png", Color.Red), Picture("logo.png", Color.Blue))
        Prize("一", 0, 1)
        Dim f As Form3 = DrawScreen(False)
        ' The distinct numbers show the mapping: left 20 from Q62, top 500 from Q61, width 90 from
        ' Q59 and height 30 from Q60.
        Assert.Equal(New Rectangle(20, 500, 90, 30), f.AnNiu.Bounds)
        ' The logo keeps the picture's 40 x 20 size, is centred across the client area, and sits 7
        ' down, from Q125.
        Assert.Equal(New Rectangle((f.ClientSize.Width - 40) \ 2, 7, 40, 20), f.Logo.Bounds)
        Assert.True(f.Logo.Visible)
        ' Q108's backslash path comes out joined to the program folder with a forward slash.
        Assert.Equal(Application.StartupPath & "/sound/zhong.wav", CType(GetType(Form3).GetField("ShengYin", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Media.SoundPlayer).SoundLocation)
        Click(f.AnNiu)
        Click(f.AnNiu)
        Assert.Equal("一", Sql("select Q1 from zhongjiang"))
    End Sub

    <Fact>
    Public Sub OnlyDigitsOnEitherKeypadAndLettersStopOnAPrize()
        Prize("p", 0, 5, "p")
        Prize("1", 0, 5, "1")
        Dim f As Form3 = DrawScreen(False)
        Key(f, Keys.Space)
        Key(f, Keys.F1)
        Assert.Equal(0L, Sql("select count(*) from zhongjiang"))
        ' F1 is not a digit and stops nothing; NumPad1 stops on the prize whose key is '1'.
        Key(f, Keys.NumPad1)
        Assert.Equal("1", Sql("select Q1 from zhongjiang"))
    End Sub

    ' The colour painted at the middle of cell i of a board of 100 x 60 cells.
    Private Function Cell(ByVal f As Form3, ByVal i As Integer) As Integer
        Dim b As New Bitmap(f.ClientSize.Width, f.ClientSize.Height)
        Raise(f, "OnPaint", New PaintEventArgs(Graphics.FromImage(b), f.ClientRectangle))
        Dim c As Point = f.WeiZhi(i)
        ' The board is taken as 400 x 240, centred in the client area. In a 1024 x 768 area, cell
        ' (1, 0) is read at x = 312 + 100 + 50 = 462 and y = 264 + 30 = 294.
        Return b.GetPixel((f.ClientSize.Width - 400) \ 2 + c.X * 100 + 50, (f.ClientSize.Height - 240) \ 2 + c.Y * 60 + 30).ToArgb
    End Function

    <Fact>
    Public Sub AnImportedPictureShowsInItsCellAndTheCursorPicturesOnTheCursor()
        ' Q4 and Q5 set the 100 x 60 cell. Q8's blue picture is on cell 0 before the draw, and
        ' Q11's lime one is there after it stops.
        Sql("update qnbase set Q4='100', Q5='60', Q8=?, Q11=? where Q0=1", Picture("gun.png", Color.Blue), Picture("zhong.png", Color.Lime))
        Dim a As Long = Prize("一", 0, 1)
        Sql("update jiangxiang set Q11=? where Q0=?", Picture("x.png", Color.Red), a)
        Dim f As Form3 = DrawScreen(False)
        Assert.Equal(Color.Blue.ToArgb, Cell(f, 0))
        Assert.Equal(Color.Red.ToArgb, Cell(f, 1))
        Key(f, Keys.Space)
        Key(f, Keys.Space)
        Assert.Equal(Color.Lime.ToArgb, Cell(f, 0))
    End Sub

    <Fact>
    Public Sub SongJiangRollsByItselfAndTheExtraWinsGiveNone()
        Sql("update qnbase set Q14='0' where Q0=1")
        Dim a As Long = Prize("一", 0, 5)
        Sql("update jiangxiang set Q10='2'")
        Dim f As Form3 = DrawScreen(False)
        Key(f, Keys.Space)
        Key(f, Keys.Space)
        Pump(500)
        ' Q10 of 2 adds two more records to the drawn one, three in all, and Q5 falls from 5 to 2.
        Assert.Equal(3L, Sql("select count(*) from zhongjiang"))
        Assert.Equal(2L, Sql("select Q5 from jiangxiang where Q0=?", a))
    End Sub
End Class
