''' <summary>
''' Checks the settings window. Each test edits Form2's boxes, checks the columns of qnbase, shuru
''' or jiangxiang through Sql, and often reopens the form to see the values loaded back. Prize rows
''' are built at run time inside Panel1, so Jx finds their boxes by name. Dialogs are answered
''' through Answer, which also gives back what was said.
''' </summary>
Public Class Form2Tests
    Private Function Open() As Form2
        Dim f As Form2 = Global.全能转盘抽奖.My.MyProject.Forms.Form2
        f.Show()
        Return f
    End Function

    ' Closes the settings window and opens it again, as the program does on the next visit.
    Private Function Reopen(ByVal f As Form2) As Form2
        ' Closing a shown form disposes it, and the default instance from My.MyProject.Forms is
        ' then created anew, so Open loads every box again from the database.
        f.Close()
        Return Open()
    End Function

    ' A prize row's box: kind 1 name, 4 quantity, 5 actual quantity, 6 rate, 10 送奖数, Del.
    Private Function Jx(ByVal f As Form2, ByVal kind As String, ByVal id As Integer) As Control
        ' Controls looks a control up by Name and gives Nothing when no control has that name; the
        ' check after deleting a row relies on this.
        Return f.Panel1.Controls("JX" & kind & "_" & id)
    End Function

    <Fact>
    Public Sub SettingsOfEachKindReachTheirColumnAndComeBack()
        Dim f As Form2 = Open()
        Click(f.JXAdd)
        f.T20.Text = "年会抽奖"
        f.T127.Checked = True
        f.T16.SelectedItem = "按概率出奖"
        f.T129.Value = 6
        ' T127 checked is stored as '0'.
        Assert.Equal("年会抽奖|0|按概率出奖|6", Sql("select Q20||'|'||Q127||'|'||Q16||'|'||Q129 from qnbase where Q0=1"))

        f = Reopen(f)
        Assert.Equal("年会抽奖", f.T20.Text)
        Assert.True(f.T127.Checked)
        Assert.Equal("按概率出奖", f.T16.Text)
        Assert.Equal(6D, f.T129.Value)
        ' In this mode the prize quantity is the one to edit, also after reopening.
        Assert.True(Jx(f, "4", 1).Enabled)
    End Sub

    <Fact>
    Public Sub InputFieldsComeBackFromTheirShuruRows()
        Sql("update shuru set Q2=? where Q0=1", "Blue,DejaVu Sans,16,3,1,0,1,0,0,0")
        Dim f As Form2 = Open()
        ' Null columns give what the handlers store for an empty box.
        Assert.Equal("", f.SR1a.Text)
        Assert.Equal("2", f.SR2b.Text)
        f.SR1.Checked = True
        f.SR1a.Text = "姓名"
        f.SR1b.Text = "3"
        f.SR1c.SelectedIndex = 0
        f.SR1f.Text = "100"
        f.SR1j.Text = "7"
        ' A colour without a name, chosen in the font dialog, is stored without commas of its own.
        f.SR1d.ForeColor = Color.FromArgb(10, 20, 30)
        Answer(Sub() Click(f.SR1d))

        f = Reopen(f)
        Assert.True(f.SR1.Checked)
        Assert.Equal({"姓名", "3", "文本", "100", "7"}, {f.SR1a.Text, f.SR1b.Text, f.SR1c.Text, f.SR1f.Text, f.SR1j.Text})
        Assert.True(f.SR1d.Font.Bold)
        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), f.SR1d.ForeColor.ToArgb())
        ' Filling the fields wrote nothing back.
        Assert.True(IsDBNull(Sql("select Q9 from shuru where Q0=2")))
    End Sub

    <Fact>
    Public Sub PrizeListAddEditSyncAndDelete()
        Dim f As Form2 = Open()
        Click(f.JXAdd)
        Click(f.JXAdd)
        Jx(f, "1", 1).Text = "一等奖"
        Jx(f, "5", 1).Text = "3"
        ' Typing 3 in the actual quantity also sets Q4 to 3. Row 2 holds no quantity, so row 1 has
        ' 3 of a total of 3, and its rate shows 100%.
        Assert.Equal("一等奖|3|3", Sql("select Q1||'|'||Q4||'|'||Q5 from jiangxiang where Q0=1"))
        Assert.Equal("100%", Jx(f, "6", 1).Text)

        Sql("update jiangxiang set Q5=0")
        Click(f.Button14)
        ' After Q5 is zeroed directly in the table, Button14 gives row 1 its 3 back.
        Assert.Equal(3L, Sql("select Q5 from jiangxiang where Q0=1"))

        ' The delete is confirmed with Yes; the row leaves the table and its boxes leave Panel1.
        Answer(Sub() Click(Jx(f, "Del", 2)), DialogResult.Yes)
        Assert.Equal(1L, Sql("select count(*) from jiangxiang"))
        Assert.Null(Jx(f, "1", 2))
    End Sub

    <Fact>
    Public Sub NumbersPastTheIntegerRangeCountAsNoNumber()
        Dim f As Form2 = Open()
        Click(f.JXAdd)
        ' 3000000000 is above Integer.MaxValue, 2147483647, so each box counts as holding no
        ' number.
        For Each c As Control In New Control() {f.SR2f, f.SR1b, f.T50, f.T71, f.T95, f.T4, f.T14, Jx(f, "4", 1), Jx(f, "5", 1), Jx(f, "10", 1)}
            c.Text = "3000000000"
        Next
        ' Box 2 is filled between GotFocus and LostFocus, so its value goes through the handlers
        ' that run as focus leaves.
        Raise(Jx(f, "2", 1), "OnGotFocus", EventArgs.Empty)
        Jx(f, "2", 1).Text = "3000000000"
        Raise(Jx(f, "2", 1), "OnLostFocus", EventArgs.Empty)
        ' In SQLite a NULL inside '||' makes the whole result NULL, so every empty part of these
        ' strings is stored as empty text, not as null.
        Assert.Equal("|1", Sql("select s2.Q4||'|'||s1.Q9 from shuru s1, shuru s2 where s1.Q0=1 and s2.Q0=2"))
        Assert.Equal("||||4", Sql("select Q50||'|'||Q71||'|'||Q95||'|'||Q4||'|'||Q14 from qnbase"))
        Assert.Equal("0|0|1|0", Sql("select Q4||'|'||Q5||'|'||Q8||'|'||Q10 from jiangxiang"))
    End Sub

    <Fact>
    Public Sub BatchImportMakesPrizesFromTheTemplate()
        Dim f As Form2 = Open()
        Click(f.JXAdd)
        Jx(f, "5", 1).Text = "4"
        Jx(f, "10", 1).Text = "2"
        Click(f.Button15)
        Dim file As String = IO.Path.GetTempFileName()
        ' The file holds two names in GB2312 with a blank line between them; the count of 2 shows
        ' that the blank line makes no prize.
        IO.File.WriteAllBytes(file, Text.Encoding.GetEncoding("GB2312").GetBytes("张三" & vbCrLf & vbCrLf & "李四" & vbCrLf))
        ' B2 puts the file its dialog chose into HM7, which DaoRu reads.
        f.HM7.Text = file
        Dim said = Answer(Sub() f.DaoRu())
        IO.File.Delete(file)
        Assert.Equal("恭喜，共成功导入2条奖项", said.Single())
        ' Each imported prize copies row 1: Q4 and Q5 are 4, from the actual quantity, and Q10 is
        ' 2.
        Assert.Equal("张三:4:4:2|李四:4:4:2", Sql("select group_concat(Q1||':'||Q4||':'||Q5||':'||Q10, '|') from jiangxiang where Q0>1"))
        ' A list that can no longer be read is reported, and the names read before are not
        ' imported again.
        said = Answer(Sub() f.DaoRu())
        Assert.DoesNotContain("恭喜", said.Single())
        Assert.Equal(3L, Sql("select count(*) from jiangxiang"))
    End Sub

    <Fact>
    Public Sub F10PanelShowsEachPrizesOwnKeyAndSavesOnlyItsOwn()
        Sql("insert into jiangxiang(Q1,Q7) values('一等奖','a'),('二等奖','b')")
        Dim f As Form2 = Open()
        Raise(Jx(f, "1", 2), "OnKeyUp", New KeyEventArgs(Keys.F10))
        Assert.True(f.Panel3.Visible)
        ' Index 2 picks 二等奖, whose own Q7 'b' shows in ComboBox2.
        f.ComboBox1.SelectedIndex = 2
        Assert.Equal("b", f.ComboBox2.Text)
        f.ComboBox2.SelectedItem = "x"
        Click(f.Button10)
        Assert.False(f.Panel3.Visible)
        f.ComboBox1.SelectedIndex = 1
        Click(f.Button10)
        ' Saving with 一等奖 selected and its key untouched leaves its 'a' in place, so only 二等奖 took
        ' the 'x'.
        Assert.Equal("a|x", Sql("select group_concat(Q7,'|') from jiangxiang"))
    End Sub

    <Fact>
    Public Sub RatesAddUpAfterSwitchingTheMode()
        Sql("update qnbase set Q16='按概率出奖'")
        Sql("insert into jiangxiang(Q1,Q4,Q5) values('一等奖',0,1),('二等奖',0,3),('三等奖',NULL,NULL)")
        ' With no weight above 0 there is no total, and every rate is 0%.
        Dim f As Form2 = Open()
        Assert.Equal({"0%", "0%", "0%"}, {Jx(f, "6", 1).Text, Jx(f, "6", 2).Text, Jx(f, "6", 3).Text})
        f.T16.SelectedItem = "按实际奖品数出奖"
        ' Switching the mode moves the rates to Q5. The values 1 and 3 make a total of 4, so 1/4
        ' is 25% and 3/4 is 75%, and the null row counts as 0.
        Assert.Equal({"25%", "75%", "0%"}, {Jx(f, "6", 1).Text, Jx(f, "6", 2).Text, Jx(f, "6", 3).Text})
    End Sub

    <Fact>
    Public Sub DragAndClose()
        Dim f As Form2 = Open()
        Dim was As Point = f.Location
        Raise(f, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Raise(f, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 30, 25, 0))
        Raise(f, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 30, 25, 0))
        ' The window moves by the pointer's travel from (10,10) to (30,25): 20 across and 15 down.
        Assert.Equal(New Point(was.X + 20, was.Y + 15), f.Location)
        Click(f.GuanBi)
        Assert.True(f.IsDisposed)
    End Sub
End Class
