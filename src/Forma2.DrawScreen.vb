' Handlers for this settings panel of the draw screen save each edit to the database the moment it
' is made. Each database handler opens its own OleDb connection from DB_CnStr, runs one UPDATE
' against the single qnbase row whose q0 is 1 (or a jiangxiang row for the prize editor), and
' closes it, so no value is held back. Numeric boxes are cleaned to integer text and written back
' into the box, check boxes store "0" or "1", and the two font pickers flatten colour and font
' into one comma-separated field. Other handlers hide Panel3, rebuild Panel1 through ShowJX, or
' copy a picked image into the images folder.
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Management
Imports System.Security.Cryptography
Partial Public Class Forma2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Numeric settings follow one shared pattern, repeated below for q91, q92, q95, q96, q99 to
    ''' q102 and q123 to q125. The text is reduced to a whole number or to empty, shown back in the
    ''' box, then saved.
    ''' </summary>
    Private Sub T87_TextChanged(sender As Object, e As System.EventArgs) Handles T87.TextChanged
        '点击背景
        Dim cn As New System.Data.OleDb.OleDbConnection
        ' The connection is opened before the text is checked, so a bad entry still costs an open
        ' and close but never aborts the save.
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim ss As String
        ss = T87.Text
        If IsDBNull(ss) = True Then
            ss = ""
        ElseIf IsNumeric(ss) = False OrElse Math.Abs(CDbl(ss)) >= Integer.MaxValue Then
            ss = ""
        Else
            ' CInt rounds to a whole number, half to even: "12.6" becomes 13 and "2.5" becomes 2.
            ' A value beyond ±2147483647 became empty above.
            ss = CInt(ss)
        End If
        ' If cleaning changed the text, this assignment raises TextChanged again. The nested run
        ' sees already-clean text, stores it and leaves the box unchanged, so the outer run then
        ' stores the same value and the chain stops after one level.
        T87.Text = ss
        Dim cm As New System.Data.OleDb.OleDbCommand
        ' The value is written as a quoted string, so a cleared box stores an empty string rather
        ' than NULL. If no row has q0 = 1, nothing is updated and no error is raised.
        Dim sql As String = "update qnbase set [q87]='" & T87.Text & "' where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    Private Sub T88_CheckedChanged(sender As Object, e As System.EventArgs) Handles T88.CheckedChanged
        '抽奖音乐[Q88]
        Dim dd As String
        ' The stored flag is inverted: a ticked box saves "0" and a cleared box saves "1". The
        ' q93, q97, q104, q105, q106 and q121 boxes use the same mapping.
        If T88.Checked Then
            dd = "0"
        Else
            dd = "1"
        End If
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q88]='" & dd & "' where [q0]=1"
        cm = New OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    Private Sub T89_TextChanged(sender As Object, e As System.EventArgs) Handles T89.TextChanged
        '抽奖中文字[Q89]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New System.Data.OleDb.OleDbCommand
        ' Free text goes through a parameter, so apostrophes are stored as typed. OleDb binds ?
        ' placeholders by position, so the "@q89" name does not affect matching.
        Dim sql As String = "update qnbase set [q89]=? where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.Parameters.AddWithValue("@q89", T89.Text)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    Private Sub T90_Click(sender As Object, e As System.EventArgs) Handles T90.Click
        '抽奖中文字字体[Q90]
        FontDialog1.Font = T90.Font
        FontDialog1.Color = T90.ForeColor
        FontDialog1.ShowDialog()
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        T90.Font = FontDialog1.Font
        T90.ForeColor = FontDialog1.Color
        ' ToHtml gives "Red" for a named colour and "#0A141E" for a colour without a name, so
        ' the colour is always one field before the font part.
        Dim ziTiJiLu As String = ColorTranslator.ToHtml(FontDialog1.Color)
        Dim shuXing(), jianZhi() As Object
        ' Font.ToString gives "[Font: Name=Arial, Size=9, Units=3, GdiCharSet=134,
        ' GdiVerticalFont=False]". Mid drops the brackets, and splitting on "," yields five
        ' "key=value" pieces.
        shuXing = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
        Dim i As Object
        For i = LBound(shuXing) To UBound(shuXing) Step 1
            jianZhi = Split(shuXing(i), "=")
            ' Only the part after "=" is kept, and True/False become 1/0. For the example above,
            ' the text grows from "Red" to "Red,Arial,9,3,134,0".
            ziTiJiLu = ziTiJiLu & "," & Replace(Replace(jianZhi(1), "True", "1"), "False", "0")
        Next
        ' Four style flags follow in a fixed order: bold, italic, underline, strikeout. A
        ' bold-only Arial 9 in red is saved as "Red,Arial,9,3,134,0,1,0,0,0", ten fields, and any
        ' reader of q90 depends on that order.
        If FontDialog1.Font.Bold = True Then
            ziTiJiLu = ziTiJiLu & ",1"
        Else
            ziTiJiLu = ziTiJiLu & ",0"
        End If
        If FontDialog1.Font.Italic = True Then
            ziTiJiLu = ziTiJiLu & ",1"
        Else
            ziTiJiLu = ziTiJiLu & ",0"
        End If
        If FontDialog1.Font.Underline = True Then
            ziTiJiLu = ziTiJiLu & ",1"
        Else
            ziTiJiLu = ziTiJiLu & ",0"
        End If
        If FontDialog1.Font.Strikeout = True Then
            ziTiJiLu = ziTiJiLu & ",1"
        Else
            ziTiJiLu = ziTiJiLu & ",0"
        End If
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q90]=? where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.Parameters.AddWithValue("@q90", ziTiJiLu)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' Uses the same font-record layout as T90_Click and writes it to q94.
    ''' </summary>
    Private Sub T94_Click(sender As Object, e As System.EventArgs) Handles T94.Click
        '下雪背景文字字体[Q94]
        FontDialog1.Font = T94.Font
        FontDialog1.Color = T94.ForeColor
        FontDialog1.ShowDialog()
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        T94.Font = FontDialog1.Font
        T94.ForeColor = FontDialog1.Color
        Dim ziTiJiLu As String = ColorTranslator.ToHtml(FontDialog1.Color)
        Dim shuXing(), jianZhi() As Object
        shuXing = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
        Dim i As Object
        For i = LBound(shuXing) To UBound(shuXing) Step 1
            jianZhi = Split(shuXing(i), "=")
            ziTiJiLu = ziTiJiLu & "," & Replace(Replace(jianZhi(1), "True", "1"), "False", "0")
        Next
        If FontDialog1.Font.Bold = True Then
            ziTiJiLu = ziTiJiLu & ",1"
        Else
            ziTiJiLu = ziTiJiLu & ",0"
        End If
        If FontDialog1.Font.Italic = True Then
            ziTiJiLu = ziTiJiLu & ",1"
        Else
            ziTiJiLu = ziTiJiLu & ",0"
        End If
        If FontDialog1.Font.Underline = True Then
            ziTiJiLu = ziTiJiLu & ",1"
        Else
            ziTiJiLu = ziTiJiLu & ",0"
        End If
        If FontDialog1.Font.Strikeout = True Then
            ziTiJiLu = ziTiJiLu & ",1"
        Else
            ziTiJiLu = ziTiJiLu & ",0"
        End If
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q94]=? where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.Parameters.AddWithValue("@q94", ziTiJiLu)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' Uses the same integer cleaning as T87 and stores the result in q91.
    ''' </summary>
    Private Sub T91_TextChanged(sender As Object, e As System.EventArgs) Handles T91.TextChanged
        '抽奖坐标x[Q91]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim ss As String
        ss = T91.Text
        If IsDBNull(ss) = True Then
            ss = ""
        ElseIf IsNumeric(ss) = False OrElse Math.Abs(CDbl(ss)) >= Integer.MaxValue Then
            ss = ""
        Else
            ss = CInt(ss)
        End If
        T91.Text = ss
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q91]='" & T91.Text & "' where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' Uses the same integer cleaning and stores the result in q92.
    ''' </summary>
    Private Sub T92_TextChanged(sender As Object, e As System.EventArgs) Handles T92.TextChanged
        '抽奖坐标y[Q92]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim ss As String
        ss = T92.Text
        If IsDBNull(ss) = True Then
            ss = ""
        ElseIf IsNumeric(ss) = False OrElse Math.Abs(CDbl(ss)) >= Integer.MaxValue Then
            ss = ""
        Else
            ss = CInt(ss)
        End If
        T92.Text = ss
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q92]='" & T92.Text & "' where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' A ticked box saves "0" to q93.
    ''' </summary>
    Private Sub T93_CheckedChanged(sender As Object, e As System.EventArgs) Handles T93.CheckedChanged
        '抽奖边透明[Q93]
        Dim dd As String
        If T93.Checked Then
            dd = "0"
        Else
            dd = "1"
        End If
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q93]='" & dd & "' where [q0]=1"
        cm = New OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' Uses the same integer cleaning and stores the result in q95.
    ''' </summary>
    Private Sub T95_TextChanged(sender As Object, e As System.EventArgs) Handles T95.TextChanged
        '下雪背景文字左边距[Q95]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim ss As String
        ss = T95.Text
        If IsDBNull(ss) = True Then
            ss = ""
        ElseIf IsNumeric(ss) = False OrElse Math.Abs(CDbl(ss)) >= Integer.MaxValue Then
            ss = ""
        Else
            ss = CInt(ss)
        End If
        T95.Text = ss
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q95]='" & T95.Text & "' where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' Uses the same integer cleaning and stores the result in q96.
    ''' </summary>
    Private Sub T96_TextChanged(sender As Object, e As System.EventArgs) Handles T96.TextChanged
        '下雪背景文字顶边距[Q96]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim ss As String
        ss = T96.Text
        If IsDBNull(ss) = True Then
            ss = ""
        ElseIf IsNumeric(ss) = False OrElse Math.Abs(CDbl(ss)) >= Integer.MaxValue Then
            ss = ""
        Else
            ss = CInt(ss)
        End If
        T96.Text = ss
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q96]='" & T96.Text & "' where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' A ticked box saves "0" to q97.
    ''' </summary>
    Private Sub T97_CheckedChanged(sender As Object, e As System.EventArgs) Handles T97.CheckedChanged
        '下雪背景文字[Q97]
        Dim dd As String
        If T97.Checked Then
            dd = "0"
        Else
            dd = "1"
        End If
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q97]='" & dd & "' where [q0]=1"
        cm = New OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' The four photo boxes, T99 to T102, store q99 to q102, each cleaned to an integer or emptied.
    ''' </summary>
    Private Sub T99_TextChanged(sender As Object, e As System.EventArgs) Handles T99.TextChanged
        '左上角照片X[Q99]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim ss As String
        ss = T99.Text
        If IsDBNull(ss) = True Then
            ss = ""
        ElseIf IsNumeric(ss) = False OrElse Math.Abs(CDbl(ss)) >= Integer.MaxValue Then
            ss = ""
        Else
            ss = CInt(ss)
        End If
        T99.Text = ss
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q99]='" & T99.Text & "' where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    Private Sub T100_TextChanged(sender As Object, e As System.EventArgs) Handles T100.TextChanged
        '左上角照片Y[Q100]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim ss As String
        ss = T100.Text
        If IsDBNull(ss) = True Then
            ss = ""
        ElseIf IsNumeric(ss) = False OrElse Math.Abs(CDbl(ss)) >= Integer.MaxValue Then
            ss = ""
        Else
            ss = CInt(ss)
        End If
        T100.Text = ss
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q100]='" & T100.Text & "' where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    Private Sub T101_TextChanged(sender As Object, e As System.EventArgs) Handles T101.TextChanged
        '左上角照片宽[Q101]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim ss As String
        ss = T101.Text
        If IsDBNull(ss) = True Then
            ss = ""
        ElseIf IsNumeric(ss) = False OrElse Math.Abs(CDbl(ss)) >= Integer.MaxValue Then
            ss = ""
        Else
            ss = CInt(ss)
        End If
        T101.Text = ss
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q101]='" & T101.Text & "' where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    Private Sub T102_TextChanged(sender As Object, e As System.EventArgs) Handles T102.TextChanged
        '左上角照片高[Q102]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim ss As String
        ss = T102.Text
        If IsDBNull(ss) = True Then
            ss = ""
        ElseIf IsNumeric(ss) = False OrElse Math.Abs(CDbl(ss)) >= Integer.MaxValue Then
            ss = ""
        Else
            ss = CInt(ss)
        End If
        T102.Text = ss
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q102]='" & T102.Text & "' where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' The combo's displayed text is stored as is, not its index.
    ''' </summary>
    Private Sub T98_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles T98.SelectedIndexChanged
        '页面底色[Q98]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q98]=? where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.Parameters.AddWithValue("@q98", T98.Text)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' Like T98, stores the selected text as is, here in q103.
    ''' </summary>
    Private Sub T103_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles T103.SelectedIndexChanged
        '文字颜色[Q103]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q103]=? where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.Parameters.AddWithValue("@q103", T103.Text)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' The shortcut display is refreshed only while KuaiJieJianBoolean is True, so changing the
    ''' selection at other times has no visible effect.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If KuaiJieJianBoolean = True Then KuaiJieJianShow()
    End Sub
    ''' <summary>
    ''' Clicking the panel closes Panel3 without saving and returns focus to the form, just as
    ''' Button9 does.
    ''' </summary>
    Private Sub Panel5_Click(sender As System.Object, e As System.EventArgs) Handles Panel5.Click
        Panel3.Visible = False
        Me.Focus()
    End Sub
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Panel3.Visible = False
        Me.Focus()
    End Sub
    ''' <summary>
    ''' Saves ComboBox2's text as q7 of the jiangxiang row whose q0 equals ComboBox1's selected
    ''' value, then closes Panel3.
    ''' </summary>
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New System.Data.OleDb.OleDbCommand
        ' SelectedValue is joined into the SQL unquoted, so the command depends on ComboBox1
        ' holding a numeric key bound as its value member.
        Dim sql As String = "update jiangxiang set [q7]=? where [q0]=" & ComboBox1.SelectedValue & ""
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.Parameters.AddWithValue("@q7", ComboBox2.Text)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
        Panel3.Visible = False
    End Sub
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        ' Disposing a child removes it from Panel1.Controls, so walking from the last index down
        ' keeps the remaining indices valid.
        For xuHao As Integer = Panel1.Controls.Count - 1 To 0 Step -1
            Panel1.Controls(xuHao).Dispose()
        Next
        ' The panel is emptied before ShowJX rebuilds its contents, so no old controls stay behind
        ' the new ones.
        Panel1.Controls.Clear()
        ShowJX()
    End Sub
    ''' <summary>
    ''' A ticked box saves "0" to q104.
    ''' </summary>
    Private Sub T104_CheckedChanged(sender As Object, e As System.EventArgs) Handles T104.CheckedChanged
        '转盘限用[Q104]
        Dim dd As String
        If T104.Checked Then
            dd = "0"
        Else
            dd = "1"
        End If
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q104]='" & dd & "' where [q0]=1"
        cm = New OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' A ticked box saves "0" to q105.
    ''' </summary>
    Private Sub T105_CheckedChanged(sender As Object, e As System.EventArgs) Handles T105.CheckedChanged
        '下雪限用[Q105]
        Dim dd As String
        If T105.Checked Then
            dd = "0"
        Else
            dd = "1"
        End If
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q105]='" & dd & "' where [q0]=1"
        cm = New OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' A ticked box saves "0" to q106.
    ''' </summary>
    Private Sub T106_CheckedChanged(sender As Object, e As System.EventArgs) Handles T106.CheckedChanged
        '买断限用[Q106]
        Dim dd As String
        If T106.Checked Then
            dd = "0"
        Else
            dd = "1"
        End If
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q106]='" & dd & "' where [q0]=1"
        cm = New OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    Private Sub T107a_CheckedChanged(sender As Object, e As System.EventArgs) Handles T107a.CheckedChanged
        '小客栈流量限额[Q107]
        Dim dd As String
        ' Unlike the other check boxes here, a ticked T107a saves "1" and a cleared one saves "0".
        If T107a.Checked Then
            dd = "1"
        Else
            dd = "0"
        End If
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q107]='" & dd & "' where [q0]=1"
        cm = New OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' A ticked box saves "0" to q121.
    ''' </summary>
    Private Sub T121_CheckedChanged(sender As Object, e As System.EventArgs) Handles T121.CheckedChanged
        '流量相片[Q121]
        Dim dd As String
        If T121.Checked Then
            dd = "0"
        Else
            dd = "1"
        End If
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q121]='" & dd & "' where [q0]=1"
        cm = New OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' Receives the relative image path that Button12 writes into T122, so choosing a picture saves
    ''' q122 through this handler.
    ''' </summary>
    Private Sub T122_TextChanged(sender As Object, e As System.EventArgs) Handles T122.TextChanged
        '流量照片[Q122]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q122]=? where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.Parameters.AddWithValue("@q122", T122.Text)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            ' An empty FileName means the dialog was cancelled, since it was reset to "" before
            ' showing.
            If OpenFileDialog1.FileName <> "" Then
                ' The start-up folder is removed from the path and characters 2 to 7 are compared,
                ' skipping the separator. With StartupPath "C:\app", "C:\app\images\a.jpg" becomes
                ' "\images\a.jpg", which matches.
                If Mid(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                    ' An image already in the images folder is referenced in place. Dropping the
                    ' leading separator turns "\images\a.jpg" into "images\a.jpg".
                    T122.Text = Microsoft.VisualBasic.Right(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), Len(Replace(OpenFileDialog1.FileName, Application.StartupPath, "")) - 1)
                Else
                    Dim fpath As String = Application.StartupPath & "/images/"
                    ' Any other image is read, passed through GetMinPic1 and saved into the images
                    ' folder under its own file name, replacing any file already there with that
                    ' name.
                    Dim yuanTu As System.Drawing.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                    Dim pic As System.Drawing.Image = GetMinPic1(yuanTu)
                    ' Saving fails if the target file is in use, for example while the draw screen
                    ' shows it. That failure lands in the Catch below.
                    pic.Save(fpath & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    ' The source image is kept until the copy has been saved, then both are
                    ' disposed so the picked file is no longer held open.
                    yuanTu.Dispose()
                    pic.Dispose()
                    pic = Nothing
                    T122.Text = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            ' The message tells the user to close the draw screen and try again, followed by the
            ' LianXi text.
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf + vbCrLf + LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same integer cleaning and stores the result in q123.
    ''' </summary>
    Private Sub T123_TextChanged(sender As Object, e As System.EventArgs) Handles T123.TextChanged
        'Logo宽度[Q123]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim ss As String
        ss = T123.Text
        If IsDBNull(ss) = True Then
            ss = ""
        ElseIf IsNumeric(ss) = False OrElse Math.Abs(CDbl(ss)) >= Integer.MaxValue Then
            ss = ""
        Else
            ss = CInt(ss)
        End If
        T123.Text = ss
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q123]='" & T123.Text & "' where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' Uses the same integer cleaning and stores the result in q124.
    ''' </summary>
    Private Sub T124_TextChanged(sender As Object, e As System.EventArgs) Handles T124.TextChanged
        '浏览灌水速度[Q124]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim ss As String
        ss = T124.Text
        If IsDBNull(ss) = True Then
            ss = ""
        ElseIf IsNumeric(ss) = False OrElse Math.Abs(CDbl(ss)) >= Integer.MaxValue Then
            ss = ""
        Else
            ss = CInt(ss)
        End If
        T124.Text = ss
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q124]='" & T124.Text & "' where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' Uses the same integer cleaning and stores the result in q125.
    ''' </summary>
    Private Sub T125_TextChanged(sender As Object, e As System.EventArgs) Handles T125.TextChanged
        '浏览图片一屏数量[Q125]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim ss As String
        ss = T125.Text
        If IsDBNull(ss) = True Then
            ss = ""
        ElseIf IsNumeric(ss) = False OrElse Math.Abs(CDbl(ss)) >= Integer.MaxValue Then
            ss = ""
        Else
            ss = CInt(ss)
        End If
        T125.Text = ss
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q125]='" & T125.Text & "' where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    Private Sub T126_TextChanged(sender As Object, e As System.EventArgs) Handles T126.TextChanged
        '浏览随机速度[Q126]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim ss As String
        ss = T126.Text
        If IsDBNull(ss) = True Then
            ss = ""
        ElseIf ss = "c" Then
            ss = "c"
        ElseIf IsNumeric(ss) = False OrElse Math.Abs(CDbl(ss)) >= Integer.MaxValue Then
            ss = ""
        Else
            ss = CInt(ss)
        End If
        T126.Text = ss
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q126]='" & T126.Text & "' where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' Stores T108's text through a parameter exactly as typed, with no parsing into a font record.
    ''' </summary>
    Private Sub T108_TextChanged(sender As Object, e As System.EventArgs) Handles T108.TextChanged
        '小客栈标题文字字体[Q108]
        Dim cn As New System.Data.OleDb.OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cm As New System.Data.OleDb.OleDbCommand
        Dim sql As String = "update qnbase set [q108]=? where [q0]=1"
        cm = New System.Data.OleDb.OleDbCommand(sql, cn)
        cm.Parameters.AddWithValue("@q108", T108.Text)
        cm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

End Class
