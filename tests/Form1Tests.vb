''' <summary>
''' Checks the start window. Each test takes Form1 from My.MyProject.Forms and shows it. It then
''' drives the form by clicks, typed text and raised events, and reads the outcome from the form's
''' controls, from the messages Answer collects, or from qnbase through Sql.
''' </summary>
Public Class Form1Tests
    <Fact>
    Public Sub StartsInTrialOnAFreshDatabase()
        Dim f As Form1 = Global.全能转盘抽奖.My.MyProject.Forms.Form1
        f.Show()
        Assert.EndsWith("-试用版", f.Label8.Text)
        Assert.Equal(17, f.TKey.Text.Length)
        Assert.NotNull(f.Pa.BackgroundImage)
    End Sub

    <Fact>
    Public Sub RefusesAWrongSerial()
        Dim f As Form1 = Global.全能转盘抽奖.My.MyProject.Forms.Form1
        f.Show()
        f.Button3.PerformClick()
        f.TCDKey.Text = "00-00-00-00-00-00"
        ' As when started from another folder.
        IO.Directory.SetCurrentDirectory(IO.Path.GetTempPath())
        Dim said = Answer(Sub() f.BKey.PerformClick())
        ' The folder goes back before any assert runs, so a failing assert cannot leave later
        ' tests reading files from the temp folder.
        IO.Directory.SetCurrentDirectory(Application.StartupPath)
        Assert.Single(said)
        Assert.StartsWith("您输入的序列号有误", said(0))
        Assert.EndsWith("-试用版", f.Label8.Text)
        ' Q19 of the first qnbase row stays null, so a refused serial is not stored.
        Assert.True(IsDBNull(Sql("select Q19 from qnbase where Q0=1")))
    End Sub

    <Fact>
    Public Sub AutoStartOpensTheDrawScreenWithTheKeyboard()
        Sql("update qnbase set Q22='0' where Q0=1")
        Global.全能转盘抽奖.My.MyProject.Forms.Form1.Show()
        Pump()
        Assert.True(Application.OpenForms.OfType(Of Form3)().Single().ContainsFocus)
    End Sub

    <Fact>
    Public Sub TheFifthClickInTheTrialOpensTheRegistration()
        Dim f As Form1 = Global.全能转盘抽奖.My.MyProject.Forms.Form1
        f.Show()
        For Each p As Control In {f.Pa, f.Pb, f.Pc, f.Pd}
            Click(p)
        Next
        Assert.False(f.Panel2.Visible)
        ' Four clicks, one on each picture, leave Panel2 hidden; the fifth click, on Pc again,
        ' shows it.
        Click(f.Pc)
        Assert.True(f.Panel2.Visible)
    End Sub

    <Fact>
    Public Sub DragMovesTheWindow()
        Dim f As Form1 = Global.全能转盘抽奖.My.MyProject.Forms.Form1
        f.Show()
        Dim was As Point = f.Location
        Raise(f, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Raise(f, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 30, 25, 0))
        ' The window moves by the pointer's travel between the two events: 30 - 10 = 20 across and
        ' 25 - 10 = 15 down.
        Assert.Equal(New Point(was.X + 20, was.Y + 15), f.Location)
    End Sub
End Class
