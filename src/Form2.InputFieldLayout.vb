' Saves the numeric input boxes of a form straight into an OLE DB database as the user edits them.
' Twenty-five handlers cover a five-by-five grid, and two more boxes and two check controls cover
' a second table. Each box's number picks a row of table shuru (q0 = 1 to 5), and its letter picks
' a column: f is q4, g q5, h q6, i q7 and j q12. Every handler runs only while the form-level
' isFirstPostBack flag is True. Each call opens its own connection from DB_CnStr, normalizes the
' text to a whole number or blank, writes it back into the control, and runs one single-cell
' UPDATE. T45 to T48 do the same for row q0=1 of table qnbase, and T46 also turns T47 and T48 on
' or off.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Math
Imports System.Media
Imports System.Management
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change to SR1f's text, so typing "12" key by key sends two updates: "1", then
    ''' "12". It keeps cell q4 of the shuru row with q0=1 equal to what the box shows once
    ''' normalized.
    ''' </summary>
    Private Sub SR1f_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR1f.TextChanged
        ' When the flag is False the handler does nothing at all: the box keeps whatever text it
        ' was given, and the database is not touched.
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            ' The connection is opened before the text is examined and stays open until after the
            ' UPDATE. This includes the time spent in the nested TextChanged call that the
            ' write-back below can trigger.
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR1f.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                ' OrElse stops at the first True test, so CDbl only ever sees text that IsNumeric
                ' accepted; "abc" never reaches CDbl. The bound is inclusive: "2147483646" passes,
                ' while "2147483647" and "-2147483648" both become blank.
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    ' CInt rounds half to even: "2.5" becomes 2, "3.5" becomes 4 and "1.7" becomes
                    ' 2. A value outside the Integer range, such as "3000000000", is saved as blank
                    ' like other non-numeric text. The Integer result is put back into a String only because Option Strict is Off.
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            ' Assigning a different value to Text raises TextChanged again before this line
            ' returns. For "1.7" the nested call sees "2", leaves it unchanged, writes "2", and
            ' returns; then this call goes on and writes "2" too. An unchanged value raises no
            ' further event, so the nesting stops after one extra level.
            SR1f.Text = shuRuZhi
            ' Only the value is parameterized. The column and the row key are literals, so this
            ' handler can only ever touch cell q4 of row 1.
            SQL = "update shuru set [q4]=? where [q0]=1"
            Command1 = New OleDbCommand(SQL, accessConnection)
            ' OLE DB matches parameters by position to each ? in the statement, so the name "@q4"
            ' is only a label. The value is read back from the control, which now holds exactly
            ' the normalized text: digits with an optional minus sign, or the empty string.
            Command1.Parameters.AddWithValue("@q4", SR1f.Text)
            ' The affected-row count is not checked. If shuru has no row with q0=1, the statement
            ' changes nothing and raises no error.
            Command1.ExecuteNonQuery()
            ' The connection lives only inside this call. Each keystroke opens and closes its own,
            ' and none is shared between handlers.
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Same steps as SR1f_TextChanged, aimed at row q0=2 of column q4. Only the source control and
    ''' the row literal differ between these five f handlers.
    ''' </summary>
    Private Sub SR2f_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR2f.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR2f.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                ' A negative half rounds to even too: "-12.5" has magnitude 12.5, passes the
                ' bound, and CInt gives -12. "-13.5" would give -14.
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            ' The box shows the stored form at once. After a paste of "8.5", both the box and q4
            ' of row 2 hold "8".
            SR2f.Text = shuRuZhi
            ' Row key 2; the column stays q4 for all five f boxes.
            SQL = "update shuru set [q4]=? where [q0]=2"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q4", SR2f.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q4 of row q0=3. Editing this box changes no other box or cell.
    ''' </summary>
    Private Sub SR3f_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR3f.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR3f.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                ' Clearing the box gives "", which IsNumeric rejects, so an empty box is saved as
                ' an empty string rather than being skipped.
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR3f.Text = shuRuZhi
            ' Row key 3 of column q4.
            SQL = "update shuru set [q4]=? where [q0]=3"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q4", SR3f.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q4 of row q0=4 with the same normalization.
    ''' </summary>
    Private Sub SR4f_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR4f.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR4f.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                ' Text that is numeric but too large, such as "5000000000", fails the bound test.
                ' It is blanked instead of reaching CInt, which would otherwise overflow.
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR4f.Text = shuRuZhi
            ' Row key 4 of column q4.
            SQL = "update shuru set [q4]=? where [q0]=4"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q4", SR4f.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Last of the f group: q4 of row q0=5.
    ''' </summary>
    Private Sub SR5f_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR5f.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR5f.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                ' "0.5" passes both tests, and CInt rounds it to the even neighbour 0, so the box
                ' then shows "0".
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR5f.Text = shuRuZhi
            ' Row key 5 completes column q4 across rows 1 to 5.
            SQL = "update shuru set [q4]=? where [q0]=5"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q4", SR5f.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' First of the g group, which fills column q5. This one writes q5 of row q0=1 with the same
    ''' per-keystroke save.
    ''' </summary>
    Private Sub SR1g_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR1g.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR1g.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                ' Same rule as the f boxes: "4.5" becomes 4 and "5.5" becomes 6, because halves go
                ' to the even integer.
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            ' This write-back can re-enter SR1g_TextChanged once, as described for SR1f. Both
            ' passes write the same normalized text.
            SR1g.Text = shuRuZhi
            ' Column q5, row 1; the parameter below fills the single ? by position.
            SQL = "update shuru set [q5]=? where [q0]=1"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q5", SR1g.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q5 of row q0=2.
    ''' </summary>
    Private Sub SR2g_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR2g.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR2g.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                ' Magnitude is tested, so "-3000000000" is blanked just like "3000000000".
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR2g.Text = shuRuZhi
            ' Row key 2 of column q5.
            SQL = "update shuru set [q5]=? where [q0]=2"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q5", SR2g.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q5 of row q0=3.
    ''' </summary>
    Private Sub SR3g_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR3g.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR3g.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR3g.Text = shuRuZhi
            ' Row key 3 of column q5.
            SQL = "update shuru set [q5]=? where [q0]=3"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q5", SR3g.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q5 of row q0=4.
    ''' </summary>
    Private Sub SR4g_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR4g.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR4g.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR4g.Text = shuRuZhi
            ' Row key 4 of column q5.
            SQL = "update shuru set [q5]=? where [q0]=4"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q5", SR4g.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q5 of row q0=5, the last cell of the g column.
    ''' </summary>
    Private Sub SR5g_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR5g.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR5g.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR5g.Text = shuRuZhi
            ' Row key 5 of column q5.
            SQL = "update shuru set [q5]=? where [q0]=5"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q5", SR5g.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' First of the h group, which fills column q6. This one writes row q0=1.
    ''' </summary>
    Private Sub SR1h_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR1h.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR1h.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                ' Whatever the box holds afterwards is either empty or an Integer's text. So q6
                ' never receives a fraction or a value at or beyond the bound of 2147483647.
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR1h.Text = shuRuZhi
            ' Column q6, row 1.
            SQL = "update shuru set [q6]=? where [q0]=1"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q6", SR1h.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q6 of row q0=2.
    ''' </summary>
    Private Sub SR2h_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR2h.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR2h.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR2h.Text = shuRuZhi
            ' Row key 2 of column q6.
            SQL = "update shuru set [q6]=? where [q0]=2"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q6", SR2h.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q6 of row q0=3.
    ''' </summary>
    Private Sub SR3h_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR3h.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR3h.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR3h.Text = shuRuZhi
            ' Row key 3 of column q6.
            SQL = "update shuru set [q6]=? where [q0]=3"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q6", SR3h.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q6 of row q0=4.
    ''' </summary>
    Private Sub SR4h_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR4h.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR4h.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR4h.Text = shuRuZhi
            ' Row key 4 of column q6.
            SQL = "update shuru set [q6]=? where [q0]=4"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q6", SR4h.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q6 of row q0=5, the last cell of the h column.
    ''' </summary>
    Private Sub SR5h_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR5h.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR5h.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR5h.Text = shuRuZhi
            ' Row key 5 of column q6.
            SQL = "update shuru set [q6]=? where [q0]=5"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q6", SR5h.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' First of the i group, which fills column q7. This one writes row q0=1.
    ''' </summary>
    Private Sub SR1i_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR1i.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR1i.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                ' A lone "-" typed as the first key is not numeric, so it is cleared at once and
                ' saved as blank. A negative value therefore only survives when it arrives with
                ' its digits, as in a paste of "-6".
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR1i.Text = shuRuZhi
            ' Column q7, row 1.
            SQL = "update shuru set [q7]=? where [q0]=1"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q7", SR1i.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q7 of row q0=2.
    ''' </summary>
    Private Sub SR2i_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR2i.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR2i.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR2i.Text = shuRuZhi
            ' Row key 2 of column q7.
            SQL = "update shuru set [q7]=? where [q0]=2"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q7", SR2i.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q7 of row q0=3.
    ''' </summary>
    Private Sub SR3i_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR3i.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR3i.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR3i.Text = shuRuZhi
            ' Row key 3 of column q7.
            SQL = "update shuru set [q7]=? where [q0]=3"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q7", SR3i.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q7 of row q0=4.
    ''' </summary>
    Private Sub SR4i_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR4i.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR4i.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR4i.Text = shuRuZhi
            ' Row key 4 of column q7.
            SQL = "update shuru set [q7]=? where [q0]=4"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q7", SR4i.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q7 of row q0=5, the last cell of the i column.
    ''' </summary>
    Private Sub SR5i_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR5i.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR5i.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR5i.Text = shuRuZhi
            ' Row key 5 of column q7.
            SQL = "update shuru set [q7]=? where [q0]=5"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q7", SR5i.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' First of the j group. Unlike the other groups, it writes column q12, so the grid's columns
    ''' run q4, q5, q6, q7 and then jump to q12. This one writes row q0=1.
    ''' </summary>
    Private Sub SR1j_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR1j.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR1j.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                ' Same whole-number rule: "7.5" becomes 8 and "6.5" becomes 6 before anything is
                ' stored in q12.
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR1j.Text = shuRuZhi
            ' Column q12, row 1; changing a group's column means editing both this literal and the
            ' parameter label below.
            SQL = "update shuru set [q12]=? where [q0]=1"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q12", SR1j.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q12 of row q0=2.
    ''' </summary>
    Private Sub SR2j_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR2j.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR2j.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR2j.Text = shuRuZhi
            ' Row key 2 of column q12.
            SQL = "update shuru set [q12]=? where [q0]=2"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q12", SR2j.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q12 of row q0=3.
    ''' </summary>
    Private Sub SR3j_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR3j.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR3j.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR3j.Text = shuRuZhi
            ' Row key 3 of column q12.
            SQL = "update shuru set [q12]=? where [q0]=3"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q12", SR3j.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q12 of row q0=4.
    ''' </summary>
    Private Sub SR4j_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR4j.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR4j.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR4j.Text = shuRuZhi
            ' Row key 4 of column q12.
            SQL = "update shuru set [q12]=? where [q0]=4"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q12", SR4j.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Writes q12 of row q0=5, the last cell of the grid.
    ''' </summary>
    Private Sub SR5j_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SR5j.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = SR5j.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            SR5j.Text = shuRuZhi
            ' Row key 5 of column q12.
            SQL = "update shuru set [q12]=? where [q0]=5"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q12", SR5j.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub
    ''' <summary>
    ''' Saves the state of check control T45 into q45 of the qnbase row with q0=1, a different table
    ''' from the grid above. It uses the same flag guard and the same one-connection-per-call
    ''' pattern.
    ''' </summary>
    Private Sub T45_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T45.CheckedChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            Dim SQL As String
            Dim tf As String
            ' The mapping is inverted: a checked control stores "0" and an unchecked one stores
            ' "1". Code that reads q45 back must apply the same mapping.
            If T45.Checked = True Then
                tf = "0"
            Else
                tf = "1"
            End If
            ' Here the connection is opened only after tf is chosen, so no database work happens
            ' before the value is known.
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            ' tf is always one of the two literals set above. It is quoted into the statement as
            ' text, so q45 receives the string "0" or "1".
            SQL = "update qnbase set [q45]='" & tf & "' where [q0]=1"
            Command1 = New OleDbCommand(SQL, accessConnection)
            ' One statement, no parameters and no row count check; if qnbase has no row with q0=1,
            ' nothing is written.
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub


    ''' <summary>
    ''' Saves T46 into q46 of qnbase row 1 and also switches whether T47 and T48 can be edited.
    ''' </summary>
    Private Sub T46_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T46.CheckedChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            Dim SQL As String
            Dim tf As String
            ' Checked stores "0" and disables T47 and T48; unchecked stores "1" and enables them.
            ' Changing Enabled leaves their text and their stored q47 and q48 values as they were,
            ' so disabling does not clear those cells.
            If T46.Checked = True Then
                tf = "0"
                T47.Enabled = False
                T48.Enabled = False
            Else
                tf = "1"
                T47.Enabled = True
                T48.Enabled = True
            End If
            ' The Enabled changes above happen even if opening the connection then fails.
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            ' tf is always "0" or "1" from the branch above and is written to q46 as a quoted
            ' text value.
            SQL = "update qnbase set [q46]='" & tf & "' where [q0]=1"
            Command1 = New OleDbCommand(SQL, accessConnection)
            ' Same single literal UPDATE as T45, with the row fixed at q0=1.
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        Else
        End If
    End Sub

    ''' <summary>
    ''' Applies the grid boxes' whole-number rule to T47 and stores the result in q47 of qnbase row
    ''' 1. With no Else branch, a False flag still means nothing happens.
    ''' </summary>
    Private Sub T47_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T47.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = T47.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                ' "9.5" is saved as 10 and "2.5" as 2, since CInt rounds halves to even;
                ' non-numeric or out-of-range text becomes blank.
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            ' Writing a changed value back re-raises T47.TextChanged once, and both passes store
            ' the same text.
            T47.Text = shuRuZhi
            ' Column q47 of qnbase; the value is bound by position to the single ?.
            SQL = "update qnbase set [q47]=? where [q0]=1"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q47", T47.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same as T47_TextChanged, but for T48 and column q48 of qnbase row 1.
    ''' </summary>
    Private Sub T48_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T48.TextChanged
        If isFirstPostBack Then
            Dim Command1 As OleDbCommand
            Dim accessConnection As OleDbConnection = New OleDbConnection
            accessConnection.ConnectionString = DB_CnStr()
            accessConnection.Open()
            Dim SQL As String
            Dim shuRuZhi As String
            shuRuZhi = T48.Text
            If IsDBNull(shuRuZhi) = True Then
                shuRuZhi = ""
            Else
                ' Empty text is saved as "", and the bound check blanks any magnitude of
                ' 2147483647 or more.
                If IsNumeric(shuRuZhi) = False OrElse Math.Abs(CDbl(shuRuZhi)) >= Integer.MaxValue Then
                    shuRuZhi = ""
                Else
                    shuRuZhi = CInt(shuRuZhi)
                End If
            End If
            ' The box shows exactly what is about to be stored.
            T48.Text = shuRuZhi
            ' Column q48 of qnbase, row 1.
            SQL = "update qnbase set [q48]=? where [q0]=1"
            Command1 = New OleDbCommand(SQL, accessConnection)
            Command1.Parameters.AddWithValue("@q48", T48.Text)
            Command1.ExecuteNonQuery()
            accessConnection.Close()
            accessConnection = Nothing
        End If
    End Sub

End Class
