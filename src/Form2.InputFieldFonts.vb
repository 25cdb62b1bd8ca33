' Lets the user restyle nine input-field buttons through one shared FontDialog and saves each
' choice to the shuru table. Each click handler seeds the dialog with its button's current font
' and colour, shows it, and applies the result to the button. It then flattens the colour, the
' Font.ToString values and four style flags into one comma-separated string. The 'd' buttons SR2d
' to SR5d write that string to column q2 and the 'e' buttons SR1e to SR5e to column q3, in the row
' whose q0 equals the button's digit. Every handler opens its own OleDb connection from DB_CnStr
' and reports any failure in a message box.
Imports System.Data.OleDb
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restyles the SR2d button and saves the chosen look into column q2 of the row whose q0 is 2.
    ''' </summary>
    Private Sub SR2d_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR2d.Click
        Dim 临时() As Object
        Dim 临时1() As Object
        Dim 临时2 As String
        Dim cn As New System.Data.OleDb.OleDbConnection

        Try

            ' FontDialog1 is shared by all nine handlers, so it is seeded with this button's own
            ' font and colour first; otherwise it would open on whatever the previous button
            ' picked.
            FontDialog1.Font = SR2d.Font
            FontDialog1.Color = SR2d.ForeColor

            ' The DialogResult is not read, so OK and Cancel follow the same path; after Cancel
            ' the dialog still holds the seeded values, so the button keeps its look and that same
            ' style is written back to the database.
            FontDialog1.ShowDialog()
            cn.ConnectionString = DB_CnStr()
            ' The connection is opened before the button is restyled. If Open throws, control goes
            ' straight to Catch and the button keeps its old look. If the update throws later, the
            ' new look stays on screen but is not stored. Either way Catch closes the connection
            ' and says so.
            cn.Open()
            SR2d.Font = FontDialog1.Font
            SR2d.ForeColor = FontDialog1.Color

            临时2 = ColorTranslator.ToHtml(FontDialog1.Color)

            临时1 = Split(Mid(FontDialog1.Font.ToString(), 2, Len(FontDialog1.Font.ToString()) - 2), ",")

            ' The stored text starts with the colour name, e.g. "Red", or "#0A141E" for a colour
            ' without a name, one comma field either way. Font.ToString gives "[Font: Name=Arial, Size=9, Units=3,
            ' GdiCharSet=1, GdiVerticalFont=False]". Mid drops the outer brackets, each comma part
            ' keeps the text after "=", and True/False become 1/0, giving "Red,Arial,9,3,1,0".
            For i = LBound(临时1) To UBound(临时1)

                临时 = Split(临时1(i), "=")

                临时2 = 临时2 & "," & Replace(Replace(临时(1), "True", "1"), "False", "0")

            Next

            ' Font.ToString carries no style, so bold, italic, underline and strikeout are
            ' appended as four 0/1 flags in this fixed order; a bold red Arial 9 ends as
            ' "Red,Arial,9,3,1,0,1,0,0,0".
            If FontDialog1.Font.Bold = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Italic = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Underline = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Strikeout = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If


            Dim Command As System.Data.OleDb.OleDbCommand
            Dim sql As String
            ' The row key is fixed text, so only the row with q0 equal to 2 changes; if no such
            ' row exists the update affects nothing and raises no error.
            sql = "update shuru set [q2]=? where [q0]=" & "2"
            Command = New OleDbCommand(sql, cn)
            ' OleDb binds ? placeholders by position rather than by name, so "@q2" is only a
            ' label; any extra placeholder would need its parameter added in the same order.
            Command.Parameters.AddWithValue("@q2", 临时2)
            Command.ExecuteNonQuery()
            cn.Close()
            cn = Nothing

        Catch ex As Exception
            ' This Close also runs when Open itself failed; closing a connection that never opened
            ' is allowed, so the handler does not throw a second time here.
            cn.Close()
            ' The box shows the error text, then a line asking the user to close the draw screen
            ' and try again, then LianXi.
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as SR2d_Click, applied to SR3d and stored in column q2 of row 3.
    ''' </summary>
    Private Sub SR3d_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR3d.Click
        Dim 临时() As Object
        Dim 临时1() As Object
        Dim 临时2 As String
        Dim cn As New System.Data.OleDb.OleDbConnection

        Try

            ' Seeding from SR3d makes the dialog start on this button's current look rather than
            ' the last button's choice.
            FontDialog1.Font = SR3d.Font
            FontDialog1.Color = SR3d.ForeColor
            FontDialog1.ShowDialog()

            cn.ConnectionString = DB_CnStr()
            ' A failed Open jumps to Catch before SR3d is restyled, so nothing changes on screen
            ' when the database cannot be reached.
            cn.Open()
            SR3d.Font = FontDialog1.Font
            SR3d.ForeColor = FontDialog1.Color

            临时2 = ColorTranslator.ToHtml(FontDialog1.Color)

            临时1 = Split(Mid(FontDialog1.Font.ToString(), 2, Len(FontDialog1.Font.ToString()) - 2), ",")

            ' Each comma part splits on "=" into a key and a value, and only index 1, the value,
            ' is kept, so the stored fields are identified by their position alone.
            For i = LBound(临时1) To UBound(临时1)

                临时 = Split(临时1(i), "=")

                临时2 = 临时2 & "," & Replace(Replace(临时(1), "True", "1"), "False", "0")

            Next

            If FontDialog1.Font.Bold = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Italic = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Underline = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Strikeout = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If


            Dim Command As System.Data.OleDb.OleDbCommand
            Dim sql As String
            ' The 'd' buttons all write column q2, and the digit in each button name picks the q0
            ' row.
            sql = "update shuru set [q2]=? where [q0]=" & "3"
            Command = New OleDbCommand(sql, cn)
            Command.Parameters.AddWithValue("@q2", 临时2)
            Command.ExecuteNonQuery()
            cn.Close()
            cn = Nothing

        Catch ex As Exception
            ' Reached for a failure at any step inside Try, including the Split and Replace work,
            ' not only the database calls.
            cn.Close()
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow for SR4d, writing column q2 of row 4.
    ''' </summary>
    Private Sub SR4d_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR4d.Click
        Dim 临时() As Object
        Dim 临时1() As Object
        Dim 临时2 As String
        Dim cn As New System.Data.OleDb.OleDbConnection

        Try

            FontDialog1.Font = SR4d.Font
            FontDialog1.Color = SR4d.ForeColor
            FontDialog1.ShowDialog()

            cn.ConnectionString = DB_CnStr()
            ' The connection string comes from DB_CnStr on every click; each handler opens and
            ' closes its own connection instead of keeping one on the form.
            cn.Open()
            SR4d.Font = FontDialog1.Font
            SR4d.ForeColor = FontDialog1.Color


            临时2 = ColorTranslator.ToHtml(FontDialog1.Color)

            临时1 = Split(Mid(FontDialog1.Font.ToString(), 2, Len(FontDialog1.Font.ToString()) - 2), ",")

            ' Five values come out of Font.ToString (name, size, units, GDI character set and the
            ' vertical-font flag), so after this loop the string holds six fields counting the
            ' colour.
            For i = LBound(临时1) To UBound(临时1)

                临时 = Split(临时1(i), "=")

                临时2 = 临时2 & "," & Replace(Replace(临时(1), "True", "1"), "False", "0")

            Next

            ' The style flags therefore occupy the seventh to tenth comma fields: bold, italic,
            ' underline, strikeout.
            If FontDialog1.Font.Bold = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Italic = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Underline = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Strikeout = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            Dim Command As System.Data.OleDb.OleDbCommand
            Dim sql As String
            sql = "update shuru set [q2]=? where [q0]=" & "4"
            Command = New OleDbCommand(sql, cn)
            Command.Parameters.AddWithValue("@q2", 临时2)
            ' The update runs inside Try, so any failure here sends control to Catch, which closes
            ' the connection and shows the message.
            Command.ExecuteNonQuery()
            ' Close and the Nothing assignment happen only on success; on failure the Catch block
            ' does the closing.
            cn.Close()
            cn = Nothing

        Catch ex As Exception
            cn.Close()
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow for SR5d, writing column q2 of row 5.
    ''' </summary>
    Private Sub SR5d_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR5d.Click
        Dim 临时() As Object
        Dim 临时1() As Object
        Dim 临时2 As String
        Dim cn As New System.Data.OleDb.OleDbConnection

        Try

            FontDialog1.Font = SR5d.Font
            FontDialog1.Color = SR5d.ForeColor
            ' The dialog is modal, so the lines below run only after the user closes it.
            FontDialog1.ShowDialog()

            cn.ConnectionString = DB_CnStr()
            cn.Open()
            SR5d.Font = FontDialog1.Font
            SR5d.ForeColor = FontDialog1.Color

            临时2 = ColorTranslator.ToHtml(FontDialog1.Color)

            临时1 = Split(Mid(FontDialog1.Font.ToString(), 2, Len(FontDialog1.Font.ToString()) - 2), ",")

            ' Replace turns the GdiVerticalFont value into 1 or 0, matching the style flags; it
            ' would also rewrite "True" or "False" appearing inside a font name.
            For i = LBound(临时1) To UBound(临时1)

                临时 = Split(临时1(i), "=")

                临时2 = 临时2 & "," & Replace(Replace(临时(1), "True", "1"), "False", "0")

            Next

            ' A plain font adds ",0,0,0,0" across these four checks; an italic, underlined one
            ' adds ",0,1,1,0".
            If FontDialog1.Font.Bold = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Italic = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Underline = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Strikeout = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            Dim Command As System.Data.OleDb.OleDbCommand
            Dim sql As String
            sql = "update shuru set [q2]=? where [q0]=" & "5"
            Command = New OleDbCommand(sql, cn)
            Command.Parameters.AddWithValue("@q2", 临时2)
            Command.ExecuteNonQuery()
            cn.Close()
            cn = Nothing

        Catch ex As Exception
            cn.Close()
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Restyles SR1e; the 'e' handlers repeat the 'd' flow but store into column q3, here in the
    ''' row with q0 equal to 1.
    ''' </summary>
    Private Sub SR1e_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR1e.Click
        Dim 临时() As Object
        Dim 临时1() As Object
        Dim 临时2 As String
        Dim cn As New System.Data.OleDb.OleDbConnection

        Try

            FontDialog1.Font = SR1e.Font
            FontDialog1.Color = SR1e.ForeColor
            ' The dialog's result is applied to SR1e before the string is built, so the on-screen
            ' look and the stored text come from the same FontDialog1 state.
            FontDialog1.ShowDialog()
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            SR1e.Font = FontDialog1.Font
            SR1e.ForeColor = FontDialog1.Color

            临时2 = ColorTranslator.ToHtml(FontDialog1.Color)

            临时1 = Split(Mid(FontDialog1.Font.ToString(), 2, Len(FontDialog1.Font.ToString()) - 2), ",")

            ' A font name containing spaces keeps them, since the text is split only on commas and
            ' "=".
            For i = LBound(临时1) To UBound(临时1)

                临时 = Split(临时1(i), "=")

                临时2 = 临时2 & "," & Replace(Replace(临时(1), "True", "1"), "False", "0")

            Next

            If FontDialog1.Font.Bold = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Italic = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Underline = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Strikeout = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            Dim Command As System.Data.OleDb.OleDbCommand
            Dim sql As String
            ' Column q3 holds the 'e' button styles, with the row again picked by the digit in the
            ' button name.
            sql = "update shuru set [q3]=? where [q0]=" & "1"
            Command = New OleDbCommand(sql, cn)
            ' As with q2, the parameter name is a label; the single ? is filled by this one
            ' parameter by position.
            Command.Parameters.AddWithValue("@q3", 临时2)
            Command.ExecuteNonQuery()
            cn.Close()
            cn = Nothing

        Catch ex As Exception
            cn.Close()
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow for SR2e, storing into column q3 of row 2.
    ''' </summary>
    Private Sub SR2e_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR2e.Click
        Dim 临时() As Object
        Dim 临时1() As Object
        Dim 临时2 As String
        Dim cn As New System.Data.OleDb.OleDbConnection

        Try

            FontDialog1.Font = SR2e.Font
            FontDialog1.Color = SR2e.ForeColor
            FontDialog1.ShowDialog()
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            SR2e.Font = FontDialog1.Font
            SR2e.ForeColor = FontDialog1.Color

            临时2 = ColorTranslator.ToHtml(FontDialog1.Color)

            临时1 = Split(Mid(FontDialog1.Font.ToString(), 2, Len(FontDialog1.Font.ToString()) - 2), ",")

            For i = LBound(临时1) To UBound(临时1)

                临时 = Split(临时1(i), "=")

                临时2 = 临时2 & "," & Replace(Replace(临时(1), "True", "1"), "False", "0")

            Next

            If FontDialog1.Font.Bold = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Italic = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Underline = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Strikeout = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            Dim Command As System.Data.OleDb.OleDbCommand
            Dim sql As String
            ' Column q3 of row 2 is separate from column q2 of row 2, which SR2d writes, so the
            ' two buttons keep independent styles in the same row.
            sql = "update shuru set [q3]=? where [q0]=" & "2"
            Command = New OleDbCommand(sql, cn)
            Command.Parameters.AddWithValue("@q3", 临时2)
            Command.ExecuteNonQuery()
            cn.Close()
            cn = Nothing

        Catch ex As Exception
            cn.Close()
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow for SR3e, storing into column q3 of row 3.
    ''' </summary>
    Private Sub SR3e_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR3e.Click
        Dim 临时() As Object
        Dim 临时1() As Object
        Dim 临时2 As String
        Dim cn As New System.Data.OleDb.OleDbConnection

        Try

            FontDialog1.Font = SR3e.Font
            FontDialog1.Color = SR3e.ForeColor
            FontDialog1.ShowDialog()
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            SR3e.Font = FontDialog1.Font
            SR3e.ForeColor = FontDialog1.Color

            临时2 = ColorTranslator.ToHtml(FontDialog1.Color)

            临时1 = Split(Mid(FontDialog1.Font.ToString(), 2, Len(FontDialog1.Font.ToString()) - 2), ",")

            For i = LBound(临时1) To UBound(临时1)

                临时 = Split(临时1(i), "=")

                临时2 = 临时2 & "," & Replace(Replace(临时(1), "True", "1"), "False", "0")

            Next

            If FontDialog1.Font.Bold = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Italic = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Underline = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Strikeout = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            Dim Command As System.Data.OleDb.OleDbCommand
            Dim sql As String
            ' Apart from the button read and restyled, this row literal is the only difference
            ' between the 'e' handlers.
            sql = "update shuru set [q3]=? where [q0]=" & "3"
            Command = New OleDbCommand(sql, cn)
            Command.Parameters.AddWithValue("@q3", 临时2)
            Command.ExecuteNonQuery()
            cn.Close()
            cn = Nothing

        Catch ex As Exception
            cn.Close()
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow for SR4e, storing into column q3 of row 4.
    ''' </summary>
    Private Sub SR4e_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR4e.Click
        Dim 临时() As Object
        Dim 临时1() As Object
        Dim 临时2 As String
        Dim cn As New System.Data.OleDb.OleDbConnection

        Try

            FontDialog1.Font = SR4e.Font
            FontDialog1.Color = SR4e.ForeColor
            FontDialog1.ShowDialog()
            cn.ConnectionString = DB_CnStr()
            ' Opening before restyling keeps SR4e unchanged when the database is unreachable.
            cn.Open()
            SR4e.Font = FontDialog1.Font
            SR4e.ForeColor = FontDialog1.Color

            临时2 = ColorTranslator.ToHtml(FontDialog1.Color)

            临时1 = Split(Mid(FontDialog1.Font.ToString(), 2, Len(FontDialog1.Font.ToString()) - 2), ",")

            For i = LBound(临时1) To UBound(临时1)

                临时 = Split(临时1(i), "=")

                临时2 = 临时2 & "," & Replace(Replace(临时(1), "True", "1"), "False", "0")

            Next

            If FontDialog1.Font.Bold = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Italic = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Underline = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Strikeout = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            Dim Command As System.Data.OleDb.OleDbCommand
            Dim sql As String
            sql = "update shuru set [q3]=? where [q0]=" & "4"
            Command = New OleDbCommand(sql, cn)
            ' The value is sent as a string parameter, so the commas and "#" it may contain need
            ' no quoting in the SQL text.
            Command.Parameters.AddWithValue("@q3", 临时2)
            Command.ExecuteNonQuery()
            cn.Close()
            cn = Nothing

        Catch ex As Exception
            cn.Close()
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow for SR5e, storing into column q3 of row 5.
    ''' </summary>
    Private Sub SR5e_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SR5e.Click
        Dim 临时() As Object
        Dim 临时1() As Object
        Dim 临时2 As String
        Dim cn As New System.Data.OleDb.OleDbConnection

        Try

            FontDialog1.Font = SR5e.Font
            FontDialog1.Color = SR5e.ForeColor
            FontDialog1.ShowDialog()
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            SR5e.Font = FontDialog1.Font
            SR5e.ForeColor = FontDialog1.Color

            临时2 = ColorTranslator.ToHtml(FontDialog1.Color)

            临时1 = Split(Mid(FontDialog1.Font.ToString(), 2, Len(FontDialog1.Font.ToString()) - 2), ",")

            For i = LBound(临时1) To UBound(临时1)

                临时 = Split(临时1(i), "=")

                临时2 = 临时2 & "," & Replace(Replace(临时(1), "True", "1"), "False", "0")

            Next

            If FontDialog1.Font.Bold = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Italic = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Underline = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            If FontDialog1.Font.Strikeout = True Then
                临时2 = 临时2 & ",1"
            Else
                临时2 = 临时2 & ",0"
            End If

            Dim Command As System.Data.OleDb.OleDbCommand
            Dim sql As String
            ' Row 5 of q3 completes the set written here: q2 for rows 2 to 5 and q3 for rows 1 to
            ' 5.
            sql = "update shuru set [q3]=? where [q0]=" & "5"
            Command = New OleDbCommand(sql, cn)
            Command.Parameters.AddWithValue("@q3", 临时2)
            Command.ExecuteNonQuery()
            cn.Close()
            cn = Nothing

        Catch ex As Exception
            ' As in every handler, the connection is closed on this failure path as well as on
            ' success.
            cn.Close()
            ' All nine handlers use the same message text, so the box does not say which button
            ' failed.
            MsgBox(ex.Message & vbCrLf & "请关闭抽奖界面后重试。" & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub


End Class
