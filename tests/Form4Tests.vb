''' <summary>
''' Tests the Form4 login that Form1 opens, the Form7 password change, and the Form8 window reached
''' from Form1. LogIn clicks a Form1 control, types into the default Form4 instance and presses BOk
''' inside Kit's Answer, which dismisses each message box and returns its text. An empty list
''' therefore means the login raised no message box. Each test runs on a fresh database in which
''' qnbase row Q0=1 holds "admin" in MiMa, as the first password-change case shows.
''' </summary>
Public Class Form4Tests
    ' The login that Form1's 抽奖设置 (Pa) or 查看抽奖数据 (Pd) opens; gives back its messages.
    Private Function LogIn(ByVal button As Control, ByVal password As String) As List(Of String)
        Click(button)
        ' Reads the default instance, so the typed password reaches the window only if the click
        ' showed that same instance.
        Dim f4 As Form4 = Global.全能转盘抽奖.My.MyProject.Forms.Form4
        f4.TMiMa.Text = password
        Return Answer(Sub() f4.BOk.PerformClick())
    End Function

    Private Function IsOpen(Of T As Form)() As Boolean
        ' Pumping first lets closes and shows queued by the click finish before OpenForms is read.
        Pump()
        Return Application.OpenForms.OfType(Of T)().Any()
    End Function

    <Fact>
    Public Sub LoginRefusesEmptyAndWrongThenOpensWhatTheTitleNames()
        ' The later row is inserted second (Q2 2, 10:05), and the grid below is expected to list
        ' it first.
        Sql("insert into zhongjiang (Q1, Q2, Q3) values ('一等奖', 1, '2024-01-01 10:00:00')")
        Sql("insert into zhongjiang (Q1, Q2, Q3) values ('二等奖', 2, '2024-01-01 10:05:00')")
        Dim f As Form1 = Global.全能转盘抽奖.My.MyProject.Forms.Form1
        f.Show()
        Assert.Equal({"请输入密码。"}, LogIn(f.Pa, ""))
        ' "Admin" differs from the stored "admin" only in case, so the check must be
        ' case-sensitive.
        Assert.Equal({"密码错误，请重新输入。"}, LogIn(f.Pa, "Admin"))
        Assert.True(IsOpen(Of Form4)())
        ' Pairs each button with the form it must open; that form is expected to be the last one
        ' in OpenForms.
        For Each c In {(f.Pa, GetType(Form2)), (f.Pd, GetType(Form5))}
            Assert.Empty(LogIn(c.Item1, "admin"))
            Assert.False(IsOpen(Of Form4)())
            Assert.IsType(c.Item2, Application.OpenForms(Application.OpenForms.Count - 1))
        Next
        Dim grid As DataGridView = Application.OpenForms.OfType(Of Form5)().Single().DGV
        Assert.Equal({"二等奖", "一等奖"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString()))
        Assert.True(grid.ReadOnly)
    End Sub

    <Fact>
    Public Sub PasswordChangeRefusesThenTheNextLoginTakesTheNewOne()
        Dim f As Form1 = Global.全能转盘抽奖.My.MyProject.Forms.Form1
        f.Show()
        Click(f.Pc)
        Dim f7 As Form7 = Global.全能转盘抽奖.My.MyProject.Forms.Form7
        ' Each case gives the three boxes, the expected message and the stored MiMa afterwards;
        ' only the last case changes it, to "x".
        For Each c In {({"admn", "x", "x"}, "原密码错误。", "admin"), ({"admin", "", ""}, "新密码不能为空。", "admin"),
                       ({"admin", "x", "y"}, "两次输入的新密码不一致。", "admin"), ({"admin", "x", "x"}, "密码修改成功。", "x")}
            f7.TJiu.Text = c.Item1(0) : f7.TXin.Text = c.Item1(1) : f7.TXin2.Text = c.Item1(2)
            Assert.Equal({c.Item2}, Answer(Sub() f7.BOk.PerformClick()))
            Assert.Equal(c.Item3, Sql("select MiMa from qnbase where Q0=1"))
        Next
        ' The old password must stop working once the change is stored.
        Assert.Equal({"密码错误，请重新输入。"}, LogIn(f.Pd, "admin"))
        Assert.Empty(LogIn(f.Pd, "x"))
        Assert.True(IsOpen(Of Form5)())
    End Sub

    <Fact>
    Public Sub ContactLineOpensForm8()
        Dim f As Form1 = Global.全能转盘抽奖.My.MyProject.Forms.Form1
        f.Show()
        Click(f.Label1)
        Assert.Contains("手机号也是微信号", Application.OpenForms.OfType(Of Form8)().Single().Label1.Text)
    End Sub
End Class
