' Saves each edit on the form to the database as it happens, one UPDATE per event, with no
' separate save step. Every handler opens its own OleDb connection from DB_CnStr(), writes one
' column of one row and then closes it. Table shuru has rows keyed by q0 from 1 to 5, and qnbase
' is written only at q0=1. All handlers except the font button return at once while
' isFirstPostBack is False, so controls can be filled then without writing back. Numeric boxes are
' rounded or reset to a default, shown again and then stored; check boxes store "0" when checked
' and "1" when not.
Imports System.Data.OleDb

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps q9 of shuru row 1 a non-negative whole number stored as text. Empty or non-numeric
    ''' text, a value whose size reaches Integer.MaxValue and any negative value all become 1: ""
    ''' and "abc" give 1, "-3" gives 1, and "7.6" gives 8.
    ''' </summary>
    Private Sub SR1b_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR1b.TextChanged
        ' While isFirstPostBack is False the event is ignored, so text set from code at that time
        ' is neither normalized nor stored.
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim shuRuZhi As String = SR1b.Text
        ' OrElse lets CDbl run only on text that IsNumeric accepts, so "abc" reaches the default
        ' instead of throwing. "1e10" is numeric but too large, so it also gets 1.
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = 1
        ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
            shuRuZhi = 1
        ElseIf shuRuZhi < 0 Then
            ' The comparison turns the text into a number, so "-0.4" counts as negative and
            ' becomes 1 instead of rounding to 0.
            shuRuZhi = 1
        Else
            ' CInt rounds half to even: "7.6" gives 8, "2.5" gives 2 and "3.5" gives 4. A number
            ' past Integer range gets the default 1, as above.
            shuRuZhi = CInt(shuRuZhi)
        End If
        ' Assigning a changed text raises TextChanged again. The nested run sees a number that is
        ' already whole and stores the same value, so the box and q9 end up agreeing.
        SR1b.Text = shuRuZhi
        Dim Command As OleDb.OleDbCommand
        ' The normalized text from the box goes into a quoted SQL literal, so the column receives
        ' the digits as text, for example '8'.
        Command = New OleDb.OleDbCommand("update shuru set [q9]='" & SR1b.Text & "' where [q0]=1", cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same rule as SR1b_TextChanged, but for row 2, and invalid or negative text becomes 2,
    ''' matching the row key. "2.5" rounds to 2, and "-1" also gives 2.
    ''' </summary>
    Private Sub SR2b_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR2b.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim shuRuZhi As String = SR2b.Text
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = 2
        ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
            shuRuZhi = 2
        ElseIf shuRuZhi < 0 Then
            shuRuZhi = 2
        Else
            shuRuZhi = CInt(shuRuZhi)
        End If
        SR2b.Text = shuRuZhi
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update shuru set [q9]='" & SR2b.Text & "' where [q0]=2", cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same rule for q9 of row 3 with default 3. "4.5" rounds to 4 and "x" gives 3.
    ''' </summary>
    Private Sub SR3b_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR3b.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim shuRuZhi As String = SR3b.Text
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = 3
        ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
            shuRuZhi = 3
        ElseIf shuRuZhi < 0 Then
            shuRuZhi = 3
        Else
            shuRuZhi = CInt(shuRuZhi)
        End If
        SR3b.Text = shuRuZhi
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update shuru set [q9]='" & SR3b.Text & "' where [q0]=3", cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same rule for q9 of row 4 with default 4. "5.5" rounds to 6 and a negative value gives 4.
    ''' </summary>
    Private Sub SR4b_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR4b.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim shuRuZhi As String = SR4b.Text
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = 4
        ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
            shuRuZhi = 4
        ElseIf shuRuZhi < 0 Then
            shuRuZhi = 4
        Else
            shuRuZhi = CInt(shuRuZhi)
        End If
        SR4b.Text = shuRuZhi
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update shuru set [q9]='" & SR4b.Text & "' where [q0]=4", cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    Private Sub SR1a_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR1a.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update shuru set [q1]=? where [q0]=1", cn)
        Command.Parameters.AddWithValue("@q1", SR1a.Text)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' As SR1a_TextChanged, for q1 of row 2.
    ''' </summary>
    Private Sub SR2a_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR2a.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update shuru set [q1]=? where [q0]=2", cn)
        Command.Parameters.AddWithValue("@q1", SR2a.Text)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' As SR1a_TextChanged, for q1 of row 3.
    ''' </summary>
    Private Sub SR3a_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR3a.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update shuru set [q1]=? where [q0]=3", cn)
        Command.Parameters.AddWithValue("@q1", SR3a.Text)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' As SR1a_TextChanged, for q1 of row 4.
    ''' </summary>
    Private Sub SR4a_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR4a.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update shuru set [q1]=? where [q0]=4", cn)
        Command.Parameters.AddWithValue("@q1", SR4a.Text)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Stores the control's Text in q8 of shuru row 1 when the selection changes. This is the shown
    ''' item text, not the selected index.
    ''' </summary>
    Private Sub SR1c_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR1c.SelectedIndexChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update shuru set [q8]=? where [q0]=1", cn)
        Command.Parameters.AddWithValue("@q8", SR1c.Text)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' As SR1c_SelectedIndexChanged, for q8 of row 2.
    ''' </summary>
    Private Sub SR2c_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR2c.SelectedIndexChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update shuru set [q8]=? where [q0]=2", cn)
        Command.Parameters.AddWithValue("@q8", SR2c.Text)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' As SR1c_SelectedIndexChanged, for q8 of row 3.
    ''' </summary>
    Private Sub SR3c_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR3c.SelectedIndexChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update shuru set [q8]=? where [q0]=3", cn)
        Command.Parameters.AddWithValue("@q8", SR3c.Text)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' As SR1c_SelectedIndexChanged, for q8 of row 4.
    ''' </summary>
    Private Sub SR4c_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR4c.SelectedIndexChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update shuru set [q8]=? where [q0]=4", cn)
        Command.Parameters.AddWithValue("@q8", SR4c.Text)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Stores the check state in q30 of qnbase row 1 with an inverted code: checked gives "0" and
    ''' unchecked gives "1". Any code that reads q30 has to use the same mapping.
    ''' </summary>
    Private Sub T30_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T30.CheckedChanged
        If Not isFirstPostBack Then Exit Sub
        Dim tf As String
        If T30.Checked = True Then
            tf = "0"
        Else
            tf = "1"
        End If
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Dim sql As String
        sql = "update qnbase set [q30]='" & tf & "' where [q0]=1"
        Command = New OleDb.OleDbCommand(sql, cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same inverted mapping as T30, stored in q31.
    ''' </summary>
    Private Sub T31_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T31.CheckedChanged
        If Not isFirstPostBack Then Exit Sub
        Dim tf As String
        If T31.Checked = True Then
            tf = "0"
        Else
            tf = "1"
        End If
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Dim sql As String
        sql = "update qnbase set [q31]='" & tf & "' where [q0]=1"
        Command = New OleDb.OleDbCommand(sql, cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T32's text unchanged in q32 through a positional parameter.
    ''' </summary>
    Private Sub T32_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T32.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Dim sql As String
        sql = "update qnbase set [q32]=? where [q0]=1"
        Command = New OleDb.OleDbCommand(sql, cn)
        Command.Parameters.AddWithValue("@q32", T32.Text)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Keeps q33 a non-negative whole number with default 1. The result is held in an Integer and
    ''' written to both the box and the SQL. For example, "2.5" stores '2', while "-4" and "" both
    ''' store '1'.
    ''' </summary>
    Private Sub T33_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T33.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim shuRuZhi As Integer
        If IsDBNull(T33.Text) Then
            shuRuZhi = 1
            T33.Text = 1
        ElseIf Not IsNumeric(T33.Text) OrElse Math.Abs(CDbl(T33.Text)) >= Integer.MaxValue Then
            shuRuZhi = 1
            T33.Text = 1
        ElseIf T33.Text < 0 Then
            shuRuZhi = 1
            T33.Text = 1
        Else
            shuRuZhi = CInt(T33.Text)
            ' CInt runs twice on the same text and gives the same result, so the box shows exactly
            ' the number that is stored.
            T33.Text = CInt(T33.Text)
        End If
        Dim Command As OleDb.OleDbCommand
        Dim sql As String
        sql = "update qnbase set [q33]='" & shuRuZhi & "' where [q0]=1"
        Command = New OleDb.OleDbCommand(sql, cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same inverted mapping as T30, stored in q34.
    ''' </summary>
    Private Sub T34_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T34.CheckedChanged
        If Not isFirstPostBack Then Exit Sub
        Dim tf As String
        If T34.Checked = True Then
            tf = "0"
        Else
            tf = "1"
        End If
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Dim sql As String
        sql = "update qnbase set [q34]='" & tf & "' where [q0]=1"
        Command = New OleDb.OleDbCommand(sql, cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T35's text unchanged in q35 through a positional parameter.
    ''' </summary>
    Private Sub T35_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T35.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Dim sql As String
        sql = "update qnbase set [q35]=? where [q0]=1"
        Command = New OleDb.OleDbCommand(sql, cn)
        Command.Parameters.AddWithValue("@q35", T35.Text)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Besides storing q36 with the inverted mapping, checking T36 enables T37 and unchecking
    ''' disables it, so T37's number can be edited only while T36 is checked.
    ''' </summary>
    Private Sub T36_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T36.CheckedChanged
        If Not isFirstPostBack Then Exit Sub
        Dim tf As String
        If T36.Checked = True Then
            tf = "0"
            T37.Enabled = True
        Else
            tf = "1"
            T37.Enabled = False
        End If
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Dim sql As String
        sql = "update qnbase set [q36]='" & tf & "' where [q0]=1"
        Command = New OleDb.OleDbCommand(sql, cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same rule as T33_TextChanged but with default 5, stored in q37. "0" stays 0, since only
    ''' values below zero are reset, while "-1" and "abc" both give 5.
    ''' </summary>
    Private Sub T37_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T37.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim shuRuZhi As Integer
        If IsDBNull(T37.Text) Then
            shuRuZhi = 5
            T37.Text = 5
        ElseIf Not IsNumeric(T37.Text) OrElse Math.Abs(CDbl(T37.Text)) >= Integer.MaxValue Then
            shuRuZhi = 5
            T37.Text = 5
        ElseIf T37.Text < 0 Then
            shuRuZhi = 5
            T37.Text = 5
        Else
            shuRuZhi = CInt(T37.Text)
            T37.Text = CInt(T37.Text)
        End If
        Dim Command As OleDb.OleDbCommand
        Dim sql As String
        sql = "update qnbase set [q37]='" & shuRuZhi & "' where [q0]=1"
        Command = New OleDb.OleDbCommand(sql, cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Unlike the other numeric boxes, invalid text becomes empty and negative values are kept.
    ''' "abc" stores '', and "-2.5" rounds half to even and stores '-2'.
    ''' </summary>
    Private Sub T38_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T38.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim shuRuZhi As String = T38.Text
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
            ' Empty text fails IsNumeric and ends up here, so clearing the box stores '' rather
            ' than 0.
            shuRuZhi = ""
        Else
            shuRuZhi = CInt(shuRuZhi)
        End If
        T38.Text = shuRuZhi
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update qnbase set [q38]='" & T38.Text & "' where [q0]=1", cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same rule as T38_TextChanged, stored in q39.
    ''' </summary>
    Private Sub T39_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T39.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim shuRuZhi As String = T39.Text
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
            shuRuZhi = ""
        Else
            shuRuZhi = CInt(shuRuZhi)
        End If
        T39.Text = shuRuZhi
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update qnbase set [q39]='" & T39.Text & "' where [q0]=1", cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same rule as T38_TextChanged, stored in q40.
    ''' </summary>
    Private Sub T40_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T40.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim shuRuZhi As String = T40.Text
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
            shuRuZhi = ""
        Else
            shuRuZhi = CInt(shuRuZhi)
        End If
        T40.Text = shuRuZhi
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update qnbase set [q40]='" & T40.Text & "' where [q0]=1", cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same rule as T38_TextChanged, stored in q41.
    ''' </summary>
    Private Sub T41_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T41.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim shuRuZhi As String = T41.Text
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
            shuRuZhi = ""
        Else
            shuRuZhi = CInt(shuRuZhi)
        End If
        T41.Text = shuRuZhi
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update qnbase set [q41]='" & T41.Text & "' where [q0]=1", cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same rule as T38_TextChanged, stored in q42.
    ''' </summary>
    Private Sub T42_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T42.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim shuRuZhi As String = T42.Text
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
            shuRuZhi = ""
        Else
            shuRuZhi = CInt(shuRuZhi)
        End If
        T42.Text = shuRuZhi
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update qnbase set [q42]='" & T42.Text & "' where [q0]=1", cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same rule as T38_TextChanged, stored in q43.
    ''' </summary>
    Private Sub T43_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T43.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim shuRuZhi As String = T43.Text
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = ""
        ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
            shuRuZhi = ""
        Else
            shuRuZhi = CInt(shuRuZhi)
        End If
        T43.Text = shuRuZhi
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update qnbase set [q43]='" & T43.Text & "' where [q0]=1", cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Stores the check state in q11 of shuru row 5 with the same inverted mapping as the qnbase
    ''' check boxes: checked gives "0".
    ''' </summary>
    Private Sub SR5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR5.CheckedChanged
        If Not isFirstPostBack Then Exit Sub
        Dim tf As String
        If SR5.Checked = True Then
            tf = "0"
        Else
            tf = "1"
        End If
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Dim sql As String
        sql = "update shuru set [q11]='" & tf & "' where [q0]=5"
        Command = New OleDb.OleDbCommand(sql, cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' As SR1a_TextChanged, for q1 of row 5.
    ''' </summary>
    Private Sub SR5a_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR5a.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update shuru set [q1]=? where [q0]=5", cn)
        Command.Parameters.AddWithValue("@q1", SR5a.Text)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Same rule as SR1b_TextChanged for q9 of row 5 with default 5. "-2" and "" give 5, and "6.5"
    ''' rounds to 6.
    ''' </summary>
    Private Sub SR5b_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR5b.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim shuRuZhi As String = SR5b.Text
        If IsDBNull(shuRuZhi) Then
            shuRuZhi = 5
        ElseIf Not IsNumeric(shuRuZhi) OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
            shuRuZhi = 5
        ElseIf shuRuZhi < 0 Then
            shuRuZhi = 5
        Else
            shuRuZhi = CInt(shuRuZhi)
        End If
        SR5b.Text = shuRuZhi
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update shuru set [q9]='" & SR5b.Text & "' where [q0]=5", cn)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' As SR1c_SelectedIndexChanged, for q8 of row 5.
    ''' </summary>
    Private Sub SR5c_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR5c.SelectedIndexChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update shuru set [q8]=? where [q0]=5", cn)
        Command.Parameters.AddWithValue("@q8", SR5c.Text)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T44's text unchanged in q44 of qnbase row 1 through a positional parameter.
    ''' </summary>
    Private Sub T44_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T44.TextChanged
        If Not isFirstPostBack Then Exit Sub
        Dim cn As OleDbConnection = New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim Command As OleDb.OleDbCommand
        Command = New OleDb.OleDbCommand("update qnbase set [q44]=? where [q0]=1", cn)
        Command.Parameters.AddWithValue("@q44", T44.Text)
        Command.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Lets the user pick a font and colour for SR1d, applies them, and stores them in q2 of shuru
    ''' row 1 as ten comma-separated fields. The fields are colour, name, size, units, GdiCharSet
    ''' and GdiVerticalFont, then bold, italic, underline and strikeout as 1 or 0. Unlike the other
    ''' handlers, this one has no isFirstPostBack check.
    ''' </summary>
    Private Sub SR1d_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR1d.Click
        Dim cn As OleDbConnection = New OleDbConnection
        Try
            ' The dialog starts from the control's current font and colour. ShowDialog's result is
            ' not checked, so Cancel leaves those values in place and the current font is stored
            ' again.
            FontDialog1.Font = SR1d.Font
            FontDialog1.Color = SR1d.ForeColor
            FontDialog1.ShowDialog()
            cn.ConnectionString = DB_CnStr()
            ' The connection opens before the font is applied, so if Open fails the control keeps
            ' its old look. Any exception ends the handler with a message.
            cn.Open()
            SR1d.Font = FontDialog1.Font
            SR1d.ForeColor = FontDialog1.Color
            Dim ziTiJiLu As String, jianZhi() As Object
            ' ToHtml gives "Red" for a named colour and "#0A141E" for any other, without the
            ' commas that would shift the fields after it; FromHtml reads both back.
            ziTiJiLu = ColorTranslator.ToHtml(FontDialog1.Color)
            Dim shuXing() As Object
            ' Font.ToString has the form "[Font: Name=Arial, Size=9, Units=3, GdiCharSet=1,
            ' GdiVerticalFont=False]". Mid drops the two brackets, and splitting on "," gives five
            ' "key=value" pieces.
            shuXing = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
            For a As Object = LBound(shuXing) To UBound(shuXing)
                ' Taking item 1 of each split keeps only the value, so the first piece "Font:
                ' Name=Arial" yields "Arial". True and False become 1 and 0, so the record so far
                ' reads "Black,Arial,9,3,1,0".
                jianZhi = Split(shuXing(a), "=")
                ziTiJiLu = ziTiJiLu & "," & Replace(Replace(jianZhi(1), "True", "1"), "False", "0")
            Next a
            ' Style is not part of Font.ToString, so the four flags are appended separately in a
            ' fixed order. For bold Arial the full record is "Black,Arial,9,3,1,0,1,0,0,0".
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
            Dim Command As OleDb.OleDbCommand
            Command = New OleDb.OleDbCommand("update shuru set [q2]=? where [q0]=1", cn)
            Command.Parameters.AddWithValue("@q2", ziTiJiLu)
            ' The new font and colour are already on SR1d when this runs, so a failure here shows
            ' the message with the control changed but q2 unchanged.
            Command.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
        Catch ex As Exception
            ' Close is allowed on a connection that was never opened, so this line works whether
            ' the failure came before Open or after it.
            cn.Close()
            ' The message puts a fixed retry prompt and LianXi after the exception text.
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

End Class
