''' <summary>
''' Checks that a win in Form3 shows the Form6 prompt naming the prize, and that the prompt closes
''' by itself within 1 to 5 seconds and hands focus back. The second Space is expected not to return
''' until the prompt has gone. Its texts can therefore only be gathered by the KanShi timer ticking
''' in the meantime, which copies every control's text into JianDao. KaiShi marks when that wait
''' began.
''' </summary>
Public Class Form6Tests
    Dim WithEvents KanShi As New Timer
    Dim KaiShi As Date
    Dim JianDao As New List(Of String) '提示窗口开着时上面的文字

    ' While the draw waits on the prompt, notes its texts; closes it if it stays past 5 s.
    Private Sub KanShi_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles KanShi.Tick
        For Each f As Form6 In Application.OpenForms.OfType(Of Form6)().ToList()
            If f.Visible Then
                For Each c As Control In f.Controls
                    JianDao.Add(c.Text)
                Next
                ' A fallback close keeps the test from hanging; a prompt closed this way fails the
                ' InRange check afterwards.
                If (Now - KaiShi).TotalSeconds > 5 Then f.Close()
            End If
        Next
    End Sub

    <Fact>
    Public Sub AWinOpensThePromptWithThePrizeNameAndItClosesByItself()
        Sql("update qnbase set Q34='0', Q36='0', Q37='1', Q93='0' where Q0=1")
        ' 一等奖 is the only prize, so any win must name it.
        Sql("insert into jiangxiang(Q1,Q4,Q5,Q8) values('一等奖',0,1,9999)")
        Dim f1 As Form1 = Global.全能转盘抽奖.My.MyProject.Forms.Form1
        f1.Show()
        Click(f1.Pb)
        Dim f As Form3 = Global.全能转盘抽奖.My.MyProject.Forms.Form3
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Space))
        KaiShi = Now
        KanShi.Interval = 50
        KanShi.Start()
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Space))
        KanShi.Stop()
        Assert.Contains("一等奖", JianDao)
        Assert.InRange((Now - KaiShi).TotalSeconds, 1, 5)
        Assert.Empty(Application.OpenForms.OfType(Of Form6)())
        ' Focus is expected back on the draw screen once the prompt closes.
        Assert.True(f.ContainsFocus)
    End Sub
End Class
