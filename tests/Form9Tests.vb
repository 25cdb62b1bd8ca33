''' <summary>
''' Tests the Form9 window that asks for player data during a draw: each refused field, what is
''' stored in zhongjiang, the draws-left label and the repeat check. DrawScreen sets up qnbase,
''' shuru and a single prize, then opens Form3 from Form1. Draw presses Space twice inside Answer
''' while its own timer fills and confirms each Form9 that appears, so the returned list holds only
''' the message boxes' texts.
''' </summary>
Public Class Form9Tests
    ' 是否需要提交数据 ticked, 2 draws a submission, the draws left shown; 姓名, 手机 and 身份证号 asked.
    Private Function DrawScreen() As Form3
        Sql("update qnbase set Q27='0', Q33='2', Q63='0' where Q0=1")
        Sql("update shuru set Q1=?, Q11='0' where Q0=1", "姓名")
        Sql("update shuru set Q1=?, Q11='0' where Q0=2", "手机")
        Sql("update shuru set Q1=?, Q11='0', Q9='0' where Q0=3", "身份证号")
        Sql("insert into jiangxiang(Q1,Q5,Q8) values('一等奖',9,1)")
        Dim f1 As Form1 = Global.全能转盘抽奖.My.MyProject.Forms.Form1
        f1.Show()
        Click(f1.Pb)
        Return Global.全能转盘抽奖.My.MyProject.Forms.Form3
    End Function

    ' Space to start and to stop a draw, answering the data window with each set of values (in
    ' the window's order) in turn and closing it when none is left; gives back the messages.
    Private Function Draw(ByVal f As Form3, ByVal ParamArray sets()() As String) As List(Of String)
        ' k counts the value sets used so far across every Form9 that appears.
        Dim k As Integer = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each d As Form9 In Application.OpenForms.OfType(Of Form9)().ToList()
                                   ' Stopped while handling, because clicking QueDing may raise a
                                   ' modal message box and a tick inside that loop would handle
                                   ' the same window again.
                                   t.Stop()
                                   If k < sets.Length Then
                                       For i As Integer = 0 To d.KuangS.Count - 1
                                           d.KuangS(i).Text = sets(k)(i)
                                       Next
                                       k += 1
                                       ' A refusal's message box is caught and answered by
                                       ' Answer's timer, and this window then waits for the next
                                       ' set.
                                       Click(d.QueDing)
                                   Else
                                       ' With the sets used up, Cancel closes the modal window
                                       ' without submitting.
                                       d.DialogResult = DialogResult.Cancel
                                   End If
                                   t.Start()
                               Next
                           End Sub
        t.Start()
        Try
            Return Answer(Sub()
                              Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Space))
                              Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Space))
                          End Sub)
        Finally
            ' Stopped in Finally so the timer never outlives the call, even when the action
            ' throws.
            t.Stop()
        End Try
    End Function

    <Fact>
    Public Sub RefusesBadDataThenGivesTwoDrawsStoredWithItThenAsksAgain()
        Dim f As Form3 = DrawScreen()
        ' Fields run 身份证号, 姓名, 手机: an empty name, then a 16-digit ID, then a 10-digit phone are
        ' refused; the fourth set, with a lowercase x at the end of the ID, is accepted.
        Dim said = Draw(f, {"110101199001011234", "", "13800138000"}, {"1101011990010112", "Zhang", "13800138000"},
                        {"11010119900101123X", "Zhang", "1380013800"}, {"11010119900101123x", "Zhang", "13800138000"})
        ' The accepted set raises no message box, so only the three refusals are counted.
        Assert.Equal(3, said.Count)
        Assert.Contains("姓名", said(0))
        Assert.Contains("身份证号", said(1))
        Assert.Contains("手机", said(2))
        ' The row keeps the ID exactly as typed, lowercase x included.
        Assert.Equal("Zhang|13800138000|11010119900101123x", Sql("select Q4||'|'||Q5||'|'||Q6 from zhongjiang"))
        Assert.True(f.Controls.OfType(Of Label)().Any(Function(l) l.Text = "剩余抽奖次数：1"))
        ' No sets are given, yet a second row with the same phone is expected, so this draw reuses
        ' the earlier submission.
        Draw(f)
        Assert.Equal(2L, Sql("select count(*) from zhongjiang where Q5='13800138000'"))
        ' The count stays at 2, so this draw stores nothing once the window is cancelled.
        Draw(f)
        Assert.Equal(2L, Sql("select count(*) from zhongjiang"))
    End Sub

    <Fact>
    Public Sub RefusesAValueAnEarlierPlayerSubmittedUnlessRepeatsAreAllowed()
        ' An earlier winner with the same ID, name and phone as the first set below.
        Sql("insert into zhongjiang(Q1,Q4,Q5,Q6) values('一等奖','Li','13900139000','110101199001011234')")
        Sql("update qnbase set Q105='0', Q31='0' where Q0=1")
        Dim f As Form3 = DrawScreen()
        ' The second set changes only the phone, so the ID and name repeats must be allowed under
        ' these settings.
        Dim said = Draw(f, {"110101199001011234", "Li", "13900139000"}, {"110101199001011234", "Li", "13900139001"})
        Assert.Single(said)
        Assert.Contains("手机", said(0))
        Assert.Equal("13900139001", Sql("select Q5 from zhongjiang order by Q0 desc"))
    End Sub
End Class
