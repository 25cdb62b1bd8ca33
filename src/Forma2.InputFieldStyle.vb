Imports System.Data.OleDb
Partial Public Class Forma2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the operator pick row 1's font and colour, shows them on the button itself, and saves
    ''' them to q3 as one comma-separated string. SR2e to SR5e repeat this for rows 2 to 5.
    ''' </summary>
    Private Sub SR1e_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR1e.Click
        ' Seeding the dialog from the button makes it open on the current setting. On Cancel the
        ' dialog keeps these seeded values, so the same setting is shown and written back
        ' unchanged.
        FontDialog1.Font = SR1e.Font
        FontDialog1.Color = SR1e.ForeColor
        FontDialog1.ShowDialog()
        ' The connection is opened before the button takes the new font, so if it cannot be opened
        ' the exception leaves SR1e showing its previous font and colour and nothing is written.
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        ' The font and colour set on SR1e here are what the saved string describes. At load, shuru
        ' passes q3 of row 1 to Form2.ShuruZiTi, which puts them back on this same button.
        SR1e.Font = FontDialog1.Font
        SR1e.ForeColor = FontDialog1.Color
        Dim Str As String
        ' i serves only as the subscript into shuXing. It is declared as Object, so each pass
        ' indexes the array through a late-bound value.
        Dim i As Object
        ' A named colour is stored as "Red" and a colour with no name as "#0A141E", one comma
        ' field either way.
        Str = ColorTranslator.ToHtml(FontDialog1.Color)
        Dim shuXing(), jianZhi() As Object
        ' Font.ToString gives text such as "[Font: Name=Arial, Size=9, Units=3, GdiCharSet=134,
        ' GdiVerticalFont=False]". Mid drops the outer brackets. Splitting on commas then gives
        ' one "key=value" piece per property.
        shuXing = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
        ' The number of fields before the four style flags is set by how many pieces Font.ToString
        ' lists, five in the example. The flags' position in the stored string follows from that
        ' count.
        For i = LBound(shuXing) To UBound(shuXing)
            ' Only the text after the first "=" is kept, and True/False become 1/0. For the
            ' example, the pieces add "Arial,9,3,134,0".
            jianZhi = Split(shuXing(i), "=")
            Str = Str & "," & Replace(Replace(jianZhi(1), "True", "1"), "False", "0")
        Next
        ' Font.ToString does not include the style, so bold, italic, underline and strikeout are
        ' appended as four more 1/0 flags in this fixed order. For the example in red bold, the
        ' full value is "Red,Arial,9,3,134,0,1,0,0,0". Whatever reads q3 must expect this field
        ' order.
        If FontDialog1.Font.Bold Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        If FontDialog1.Font.Italic Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        If FontDialog1.Font.Underline Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        If FontDialog1.Font.Strikeout Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        ' The row key is part of the SQL text, and the stored string goes in through the ?
        ' placeholder. OLE DB binds parameters by position, so the name "@q3" is not matched
        ' against anything.
        Dim sql = "update shuru set [q3]=? where [q0]=" & 1
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q3", Str)
        ' If shuru has no record with q0 = 1, the update matches nothing and ExecuteNonQuery
        ' returns 0 without an error, so the choice shows on the button but is not kept.
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        ' Dropping the reference after Close means each click builds and opens a fresh connection
        ' from DB_CnStr.
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Same steps as SR1e, applied to SR2e and saved to row 2. The stored string is what shuru
    ''' later hands to Form2.ShuruZiTi to restyle SR2e at load.
    ''' </summary>
    Private Sub SR2e_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR2e.Click
        FontDialog1.Font = SR2e.Font
        FontDialog1.Color = SR2e.ForeColor
        FontDialog1.ShowDialog()
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        ' As in SR1e, the open comes before SR2e is restyled, so a failed open leaves the button
        ' as it was.
        DBConn.Open()
        SR2e.Font = FontDialog1.Font
        SR2e.ForeColor = FontDialog1.Color
        Dim Str As String
        Dim i As Object
        ' The colour comes first, then the font fields, then the four flags, in the same order as
        ' SR1e. Every row's q3 therefore has one layout that a single reader can parse.
        Str = ColorTranslator.ToHtml(FontDialog1.Color)
        Dim shuXing(), jianZhi() As Object
        shuXing = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
        For i = LBound(shuXing) To UBound(shuXing)
            jianZhi = Split(shuXing(i), "=")
            ' Each piece adds only its value and the key names are dropped, so anything reading q3
            ' relies on field position alone.
            Str = Str & "," & Replace(Replace(jianZhi(1), "True", "1"), "False", "0")
        Next
        If FontDialog1.Font.Bold Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        If FontDialog1.Font.Italic Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        If FontDialog1.Font.Underline Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        If FontDialog1.Font.Strikeout Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        ' Row 2's record, key q0 = 2.
        Dim sql = "update shuru set [q3]=? where [q0]=" & 2
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q3", Str)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Row 3 version of SR1e. It touches only SR3e and q3 of the record with q0 = 3.
    ''' </summary>
    Private Sub SR3e_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR3e.Click
        FontDialog1.Font = SR3e.Font
        FontDialog1.Color = SR3e.ForeColor
        FontDialog1.ShowDialog()
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        ' SR3e is restyled before the string is built, but the string is read from FontDialog1.
        ' The stored value and the button therefore describe the same chosen font.
        SR3e.Font = FontDialog1.Font
        SR3e.ForeColor = FontDialog1.Color
        Dim Str As String
        Dim i As Object
        Str = ColorTranslator.ToHtml(FontDialog1.Color)
        Dim shuXing(), jianZhi() As Object
        shuXing = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
        For i = LBound(shuXing) To UBound(shuXing)
            jianZhi = Split(shuXing(i), "=")
            Str = Str & "," & Replace(Replace(jianZhi(1), "True", "1"), "False", "0")
        Next
        If FontDialog1.Font.Bold Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        If FontDialog1.Font.Italic Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        If FontDialog1.Font.Underline Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        If FontDialog1.Font.Strikeout Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        ' Row 3's record, key q0 = 3.
        Dim sql = "update shuru set [q3]=? where [q0]=" & 3
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q3", Str)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Row 4 version of SR1e. It saves SR4e's font and colour to q3 of the record with q0 = 4.
    ''' </summary>
    Private Sub SR4e_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR4e.Click
        FontDialog1.Font = SR4e.Font
        FontDialog1.Color = SR4e.ForeColor
        FontDialog1.ShowDialog()
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        SR4e.Font = FontDialog1.Font
        SR4e.ForeColor = FontDialog1.Color
        Dim Str As String
        Dim i As Object
        Str = ColorTranslator.ToHtml(FontDialog1.Color)
        Dim shuXing(), jianZhi() As Object
        shuXing = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
        For i = LBound(shuXing) To UBound(shuXing)
            jianZhi = Split(shuXing(i), "=")
            Str = Str & "," & Replace(Replace(jianZhi(1), "True", "1"), "False", "0")
        Next
        ' The style flags are read from FontDialog1.Font, the same object just assigned to SR4e,
        ' so the stored flags match what the button shows.
        If FontDialog1.Font.Bold Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        If FontDialog1.Font.Italic Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        If FontDialog1.Font.Underline Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        If FontDialog1.Font.Strikeout Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        ' Row 4's record, key q0 = 4.
        Dim sql = "update shuru set [q3]=? where [q0]=" & 4
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q3", Str)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Row 5 version of SR1e. shuru loads only the records with q0 from 1 to 5, so this is the last
    ''' of the font buttons it restores.
    ''' </summary>
    Private Sub SR5e_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR5e.Click
        FontDialog1.Font = SR5e.Font
        FontDialog1.Color = SR5e.ForeColor
        FontDialog1.ShowDialog()
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        SR5e.Font = FontDialog1.Font
        SR5e.ForeColor = FontDialog1.Color
        Dim Str As String
        Dim i As Object
        Str = ColorTranslator.ToHtml(FontDialog1.Color)
        Dim shuXing(), jianZhi() As Object
        shuXing = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
        For i = LBound(shuXing) To UBound(shuXing)
            jianZhi = Split(shuXing(i), "=")
            Str = Str & "," & Replace(Replace(jianZhi(1), "True", "1"), "False", "0")
        Next
        If FontDialog1.Font.Bold Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        If FontDialog1.Font.Italic Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        If FontDialog1.Font.Underline Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        If FontDialog1.Font.Strikeout Then
            Str = Str & ",1"
        Else
            Str = Str & ",0"
        End If
        ' Row 5's record, key q0 = 5.
        Dim sql = "update shuru set [q3]=? where [q0]=" & 5
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q3", Str)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Keeps q4 of row 1 equal to the box as a whole number. The other f, g and h handlers do the
    ''' same for their own row and column.
    ''' </summary>
    Private Sub SR1f_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR1f.TextChanged
        ' The connection is opened first and stays open while the text is normalized, written back
        ' into the box and saved.
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        Dim Str As String
        ' Both typing and code assignments land here. shuru assigns SR1f.Text from Q4 during load,
        ' which runs this handler and writes the normalized value straight back to q4, since
        ' nothing here checks isFirstPostBack.
        Str = SR1f.Text
        ' How the chain turns text into a stored value: "abc" and "" give "". "1e10" passes
        ' IsNumeric but its size reaches Integer.MaxValue, so it also gives "". Negative numbers
        ' are kept, so "-3" stays "-3", unlike ZhengShu with a default given.
        If IsDBNull(Str) Then
            Str = ""
        ElseIf Not IsNumeric(Str) OrElse Math.Abs(CDbl(Str)) >= Integer.MaxValue Then
            ' Because this runs on each keystroke, a partial entry that is not yet a number, such
            ' as a lone "-", empties the box at once.
            Str = ""
        Else
            ' CInt rounds to the nearest whole number, with halves going to the even one: "3.7"
            ' becomes "4" and "2.5" becomes "2". Numeric text outside the Integer range becomes
            ' empty above.
            Str = CInt(Str)
        End If
        ' When this changes the text, for example "3.7" to "4", TextChanged fires again and the
        ' handler runs a second time. That pass finds the text already whole, leaves it as it is,
        ' and writes the same value.
        SR1f.Text = Str
        ' The row key is fixed at 1 here. The f boxes of rows 2 to 5 run the same statement with
        ' their own q0.
        Dim sql = "update shuru set [q4]=? where [q0]=" & 1
        DBComm = New OleDbCommand(sql, DBConn)
        ' The box text, not Str, is saved, so q4 matches what is shown.
        DBComm.Parameters.AddWithValue("@q4", SR1f.Text)
        ' An empty box is saved as an empty string, which shuru's ToString read brings back as an
        ' empty box. Saving and loading therefore agree.
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Row 2 copy of SR1f: the same normalization, kept in q4 of the record with q0 = 2.
    ''' </summary>
    Private Sub SR2f_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR2f.TextChanged
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        Dim Str As String
        Str = SR2f.Text
        If IsDBNull(Str) Then
            Str = ""
        ElseIf Not IsNumeric(Str) OrElse Math.Abs(CDbl(Str)) >= Integer.MaxValue Then
            Str = ""
        Else
            ' Worked values: "2.5" becomes "2", and "-0.4" becomes "0", because CInt rounds to the
            ' nearest whole number.
            Str = CInt(Str)
        End If
        ' When this assignment changes the text, the handler runs again, finds the value already
        ' whole, and saves the same value a second time.
        SR2f.Text = Str
        Dim sql = "update shuru set [q4]=? where [q0]=" & 2
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q4", SR2f.Text)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Row 3 copy of SR1f, keeping q4 of the record with q0 = 3 in step with SR3f.
    ''' </summary>
    Private Sub SR3f_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR3f.TextChanged
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        Dim Str As String
        Str = SR3f.Text
        If IsDBNull(Str) Then
            Str = ""
        ElseIf Not IsNumeric(Str) OrElse Math.Abs(CDbl(Str)) >= Integer.MaxValue Then
            ' At the edge: "2147483647" equals Integer.MaxValue and is emptied, while "2147483646"
            ' passes and is kept as it is.
            Str = ""
        Else
            Str = CInt(Str)
        End If
        SR3f.Text = Str
        Dim sql = "update shuru set [q4]=? where [q0]=" & 3
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q4", SR3f.Text)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Row 4 copy of SR1f, writing q4 of the record with q0 = 4.
    ''' </summary>
    Private Sub SR4f_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR4f.TextChanged
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        Dim Str As String
        Str = SR4f.Text
        If IsDBNull(Str) Then
            Str = ""
        ElseIf Not IsNumeric(Str) OrElse Math.Abs(CDbl(Str)) >= Integer.MaxValue Then
            Str = ""
        Else
            Str = CInt(Str)
        End If
        SR4f.Text = Str
        Dim sql = "update shuru set [q4]=? where [q0]=" & 4
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q4", SR4f.Text)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Row 5 copy of SR1f, writing q4 of the record with q0 = 5, the last row shuru loads.
    ''' </summary>
    Private Sub SR5f_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR5f.TextChanged
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        Dim Str As String
        Str = SR5f.Text
        If IsDBNull(Str) Then
            Str = ""
        ElseIf Not IsNumeric(Str) OrElse Math.Abs(CDbl(Str)) >= Integer.MaxValue Then
            Str = ""
        Else
            Str = CInt(Str)
        End If
        SR5f.Text = Str
        Dim sql = "update shuru set [q4]=? where [q0]=" & 5
        DBComm = New OleDbCommand(sql, DBConn)
        ' The box text is saved, not Str, so after a re-entrant pass both writes carry the same
        ' value.
        DBComm.Parameters.AddWithValue("@q4", SR5f.Text)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Same rule as SR1f, writing q5 of row 1.
    ''' </summary>
    Private Sub SR1g_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR1g.TextChanged
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        Dim Str As String
        ' shuru fills SR1g from Q5, so this handler also runs during load and writes q5 back in
        ' normalized form.
        Str = SR1g.Text
        If IsDBNull(Str) Then
            Str = ""
        ElseIf Not IsNumeric(Str) OrElse Math.Abs(CDbl(Str)) >= Integer.MaxValue Then
            Str = ""
        Else
            Str = CInt(Str)
        End If
        SR1g.Text = Str
        ' Only the column differs from SR1f: q5 instead of q4, for the record with q0 = 1.
        Dim sql = "update shuru set [q5]=? where [q0]=" & 1
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q5", SR1g.Text)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Row 2 copy of SR1g, writing q5 of the record with q0 = 2.
    ''' </summary>
    Private Sub SR2g_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR2g.TextChanged
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        Dim Str As String
        Str = SR2g.Text
        If IsDBNull(Str) Then
            Str = ""
        ElseIf Not IsNumeric(Str) OrElse Math.Abs(CDbl(Str)) >= Integer.MaxValue Then
            Str = ""
        Else
            Str = CInt(Str)
        End If
        SR2g.Text = Str
        Dim sql = "update shuru set [q5]=? where [q0]=" & 2
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q5", SR2g.Text)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Row 3 copy of SR1g, writing q5 of the record with q0 = 3.
    ''' </summary>
    Private Sub SR3g_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR3g.TextChanged
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        Dim Str As String
        Str = SR3g.Text
        If IsDBNull(Str) Then
            Str = ""
        ElseIf Not IsNumeric(Str) OrElse Math.Abs(CDbl(Str)) >= Integer.MaxValue Then
            Str = ""
        Else
            Str = CInt(Str)
        End If
        SR3g.Text = Str
        Dim sql = "update shuru set [q5]=? where [q0]=" & 3
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q5", SR3g.Text)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Row 4 copy of SR1g, writing q5 of the record with q0 = 4.
    ''' </summary>
    Private Sub SR4g_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR4g.TextChanged
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        Dim Str As String
        Str = SR4g.Text
        If IsDBNull(Str) Then
            Str = ""
        ElseIf Not IsNumeric(Str) OrElse Math.Abs(CDbl(Str)) >= Integer.MaxValue Then
            Str = ""
        Else
            Str = CInt(Str)
        End If
        SR4g.Text = Str
        Dim sql = "update shuru set [q5]=? where [q0]=" & 4
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q5", SR4g.Text)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Row 5 copy of SR1g, writing q5 of the record with q0 = 5.
    ''' </summary>
    Private Sub SR5g_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR5g.TextChanged
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        Dim Str As String
        Str = SR5g.Text
        If IsDBNull(Str) Then
            Str = ""
        ElseIf Not IsNumeric(Str) OrElse Math.Abs(CDbl(Str)) >= Integer.MaxValue Then
            Str = ""
        Else
            Str = CInt(Str)
        End If
        SR5g.Text = Str
        Dim sql = "update shuru set [q5]=? where [q0]=" & 5
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q5", SR5g.Text)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Same rule as SR1f, writing q6 of row 1.
    ''' </summary>
    Private Sub SR1h_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR1h.TextChanged
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        Dim Str As String
        ' shuru fills SR1h from Q6, so loading also runs this handler and rewrites q6 with the
        ' normalized text.
        Str = SR1h.Text
        If IsDBNull(Str) Then
            Str = ""
        ElseIf Not IsNumeric(Str) OrElse Math.Abs(CDbl(Str)) >= Integer.MaxValue Then
            Str = ""
        Else
            Str = CInt(Str)
        End If
        SR1h.Text = Str
        ' Column q6 of row 1. A value such as "7.5" is stored as "8", the even neighbour, matching
        ' what the box now shows.
        Dim sql = "update shuru set [q6]=? where [q0]=" & 1
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q6", SR1h.Text)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Same rule as SR1f, writing q6 of row 2.
    ''' </summary>
    Private Sub SR2h_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR2h.TextChanged
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        Dim Str As String
        Str = SR2h.Text
        If IsDBNull(Str) Then
            Str = ""
        ElseIf Not IsNumeric(Str) OrElse Math.Abs(CDbl(Str)) >= Integer.MaxValue Then
            Str = ""
        Else
            Str = CInt(Str)
        End If
        SR2h.Text = Str
        Dim sql = "update shuru set [q6]=? where [q0]=" & 2
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q6", SR2h.Text)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Row 3 copy of the h handler, writing q6 of the record with q0 = 3.
    ''' </summary>
    Private Sub SR3h_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR3h.TextChanged
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        Dim Str As String
        Str = SR3h.Text
        If IsDBNull(Str) Then
            Str = ""
        ElseIf Not IsNumeric(Str) OrElse Math.Abs(CDbl(Str)) >= Integer.MaxValue Then
            Str = ""
        Else
            Str = CInt(Str)
        End If
        SR3h.Text = Str
        Dim sql = "update shuru set [q6]=? where [q0]=" & 3
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q6", SR3h.Text)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Row 4 copy of the h handler, writing q6 of the record with q0 = 4.
    ''' </summary>
    Private Sub SR4h_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR4h.TextChanged
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        Dim Str As String
        Str = SR4h.Text
        If IsDBNull(Str) Then
            Str = ""
        ElseIf Not IsNumeric(Str) OrElse Math.Abs(CDbl(Str)) >= Integer.MaxValue Then
            Str = ""
        Else
            Str = CInt(Str)
        End If
        SR4h.Text = Str
        Dim sql = "update shuru set [q6]=? where [q0]=" & 4
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q6", SR4h.Text)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
    ''' <summary>
    ''' Row 5 copy of the h handler, writing q6 of the record with q0 = 5. With it, each of the five
    ''' rows has an f, g and h handler that saves on every change.
    ''' </summary>
    Private Sub SR5h_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR5h.TextChanged
        Dim DBConn As New OleDbConnection
        Dim DBComm As OleDbCommand
        DBConn.ConnectionString = DB_CnStr()
        DBConn.Open()
        Dim Str As String
        Str = SR5h.Text
        If IsDBNull(Str) Then
            Str = ""
        ElseIf Not IsNumeric(Str) OrElse Math.Abs(CDbl(Str)) >= Integer.MaxValue Then
            Str = ""
        Else
            Str = CInt(Str)
        End If
        SR5h.Text = Str
        Dim sql = "update shuru set [q6]=? where [q0]=" & 5
        DBComm = New OleDbCommand(sql, DBConn)
        DBComm.Parameters.AddWithValue("@q6", SR5h.Text)
        DBComm.ExecuteNonQuery()
        DBConn.Close()
        DBConn = Nothing
    End Sub
End Class
