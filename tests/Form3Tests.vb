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
        Prize("一等奖", 0, 0)
        Dim b As Long = Prize("二等奖", 0, 1)
        Dim f As Form3 = DrawScreen(False)
        Assert.True(f.Visible)
        Key(f, Keys.Space)
        Key(f, Keys.Space)
        Assert.Equal(1L, Sql("select count(*) from zhongjiang"))
        Assert.Equal("二等奖", Sql("select Q1 from zhongjiang"))
        Assert.Equal(b, Sql("select Q2 from zhongjiang"))
        Assert.Equal(Format(Now, "yyyy-MM-dd"), Left(Sql("select Q3 from zhongjiang"), 10))
        Assert.Equal(0L, Sql("select Q5 from jiangxiang where Q0=?", b))
        Key(f, Keys.Escape)
        Assert.True(f.IsDisposed)
        Click(Global.全能转盘抽奖.My.MyProject.Forms.Form1.Pb)
        Dim f2 As Form3 = Global.全能转盘抽奖.My.MyProject.Forms.Form3
        Assert.True(f2.Visible)
        Assert.Equal("没有可以抽取的奖项", Shown(f2))
    End Sub

    <Fact>
    Public Sub ByProbabilityDrawsByWeightKeepsTheQuantityAndNamesThePrize()
        Sql("update qnbase set Q16='按概率出奖' where Q0=1")
        Prize("一等奖", 0, 5)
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
        Key(f, Keys.D)
        Assert.Equal(0L, Sql("select count(*) from zhongjiang"))
        Key(f, Keys.Space)
        Assert.Equal("一", Sql("select Q1 from zhongjiang"))
        Key(f, Keys.Space)
        Assert.Equal("没有可以抽取的奖项", Shown(f))
        Key(f, Keys.Space)
        Assert.Equal(1L, Sql("select count(*) from zhongjiang"))
        Global.全能转盘抽奖.My.MyProject.Forms.Form1.ZhuCeBool = True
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
        Pump(500)
        Assert.Equal("一", Sql("select Q1 from zhongjiang"))
    End Sub
End Class
