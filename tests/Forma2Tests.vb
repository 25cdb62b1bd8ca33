' Forma2, the older settings window, shown as a form.
Public Class Forma2Tests
    <Fact>
    Public Sub EachKindOfSettingReachesItsColumnAndComesBack()
        Sql("update qnbase set Q8=? where Q0=1", "images/p.png")
        Sql("update shuru set Q1=?, Q4='12' where Q0=2", "手机")
        Dim f As New Forma2
        f.Show()
        ' Values stored beforehand must appear in the form when it opens.
        Assert.Equal({"images/p.png", "手机", "12", "2"}, {f.T8.Text, f.SR2a.Text, f.SR2f.Text, f.SR2b.Text})
        f.T20.Text = "新标题"
        ' "-3" is stored as "4", the same value that out-of-range input gives below.
        f.T14.Text = "-3"
        f.T22.Checked = True
        f.T16.SelectedIndex = 1
        f.SR3b.Text = "x"
        f.SR1.Checked = True
        ' Each edit is written at once, before the form closes; a checked T22 is stored as "0".
        Assert.Equal({"新标题", "4", "0", "按概率出奖"}, {Sql("select Q20 from qnbase"), Sql("select Q14 from qnbase"), Sql("select Q22 from qnbase"), Sql("select Q16 from qnbase")})
        ' The non-number "x" in SR3b is stored as "3".
        Assert.Equal({"3", "0"}, {Sql("select Q9 from shuru where Q0=3"), Sql("select Q11 from shuru where Q0=1")})
        f.Close()
        Dim g As New Forma2
        g.Show()
        Assert.Equal({"新标题", "4", "按概率出奖", "3"}, {g.T20.Text, g.T14.Text, g.T16.Text, g.SR3b.Text})
        Assert.True(g.T22.Checked And g.SR1.Checked)
    End Sub

    <Fact>
    Public Sub NumbersPastTheIntegerRangeCountAsNoNumber()
        Dim f As New Forma2
        f.Show()
        For Each c As Control In New Control() {f.SR1f, f.SR1i, f.T62, f.T87, f.T131, f.T14}
            ' 3000000000 is above the Int32 maximum of 2147483647.
            c.Text = "3000000000"
        Next
        Assert.Equal("|", Sql("select Q4||'|'||Q7 from shuru where Q0=1"))
        ' The four fields are stored empty, except Q14, which becomes "4".
        Assert.Equal("|||4", Sql("select Q62||'|'||Q87||'|'||Q131||'|'||Q14 from qnbase"))
    End Sub

    <Fact>
    Public Sub APrizeIsAddedAndListed()
        Sql("update qnbase set Q16=? where Q0=1", "按概率出奖")
        Sql("insert into jiangxiang(Q1,Q4,Q5) values(?,3,2)", "一等奖")
        Dim f As Forma2 = Global.全能转盘抽奖.My.MyProject.Forms.Forma2
        f.Show()
        f.JXAdd.PerformClick()
        f.JXAdd.PerformClick()
        ' Each click adds its own row, so the two clicks make two rows, both with the default name
        ' and sound path.
        Assert.Equal(2L, Sql("select count(*) from jiangxiang where Q1='新奖项' and Q3='sound/zhong.wav'"))
        Dim p As Control.ControlCollection = f.Panel1.Controls
        ' Panel controls are looked up by name, a column prefix and the row number after the
        ' underscore.
        Assert.Equal({"一等奖", "3", "100%", "新奖项", "2"}, {p("JX1_1").Text, p("JX4_1").Text, p("JX6_1").Text, p("JX1_2").Text, p("JX2_2").Text})
        Assert.Equal(4, f.ComboBox1.Items.Count)
    End Sub
End Class
