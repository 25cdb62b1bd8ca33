' Maintains the jiangxiang table from the prize controls on Panel1 and fills ComboBox3 with its Q0
' and Q1 columns. Each control's name carries the row key in the part after its first underscore,
' and each handler takes that part as the q0 value of the row it changes. Every database step
' opens its own OleDb connection from DB_CnStr, runs one command and closes it. The two text
' handlers write only while isFirstPostBack is True. Deleting a prize clears Panel1 before ShowJX
' runs.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Private Sub JX6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (isFirstPostBack = True) Then
            Dim words As Object()
            ' words(1) is the name's second underscore-separated part; for a box named "JX6_5" the
            ' update targets the row whose q0 is 5.
            words = Split(sender.name, "_")

            Dim Conn As System.Data.OleDb.OleDbConnection
            Dim cmd As System.Data.OleDb.OleDbCommand

            Conn = New System.Data.OleDb.OleDbConnection
            Conn.ConnectionString = DB_CnStr()
            Conn.Open()


            Dim query As String

            query = "update jiangxiang set [q6]=? where [q0]=" & words(1) & ""
            cmd = New System.Data.OleDb.OleDbCommand(query, Conn)
            ' The box text fills the one positional parameter in "[q6]=?".
            cmd.Parameters.AddWithValue("?", CStr(sender.text))
            cmd.ExecuteNonQuery()
            Conn.Close()
            Conn = Nothing


        End If

    End Sub

    Private Sub JX8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (isFirstPostBack = True) Then
            Dim words As Object()
            words = Split(sender.name, "_")


            Dim Conn As System.Data.OleDb.OleDbConnection
            Dim cmd As System.Data.OleDb.OleDbCommand

            Conn = New System.Data.OleDb.OleDbConnection
            Conn.ConnectionString = DB_CnStr()
            Conn.Open()

            Dim query As String
            Dim shuZhi As Integer


            ' Empty or non-numeric text, or a number beyond the Integer range, is saved as 0 and
            ' the box is reset to "0". Numeric text is rounded to an Integer. For example, "12.7"
            ' saves 13 and shows "13".
            If IsDBNull(sender.text) Then
                shuZhi = 0
                sender.text = 0
            ElseIf Not IsNumeric(sender.text) OrElse Math.Abs(CDbl(sender.text)) >= Integer.MaxValue Then
                shuZhi = 0
                sender.text = 0
            Else
                shuZhi = sender.text
                sender.text = CInt(sender.text)
            End If


            ' shuZhi is joined into the SQL as a number, so q8 gets the checked Integer from the
            ' branches above rather than the raw text.
            query = "update jiangxiang set [q8]=" & shuZhi & " where [q0]=" & words(1) & ""
            cmd = New System.Data.OleDb.OleDbCommand(query, Conn)
            cmd.ExecuteNonQuery()
            Conn.Close()
            Conn = Nothing


        End If


    End Sub

    Private Sub JXDel_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Nothing is deleted and the panel is left as it is unless the user answers Yes.
        Dim answer As MsgBoxResult = MsgBox("是否确定要删除该奖项？", MsgBoxStyle.YesNo, "全能抽奖提示您")
        If answer = MsgBoxResult.Yes Then

            Dim words As Object()
            words = Split(sender.name, "_")


            Dim Conn As System.Data.OleDb.OleDbConnection
            Dim cmd As System.Data.OleDb.OleDbCommand

            Conn = New System.Data.OleDb.OleDbConnection
            Conn.ConnectionString = DB_CnStr()
            Conn.Open()


            Dim query As String

            query = "delete * from jiangxiang where [q0]=" & words(1) & ""
            cmd = New System.Data.OleDb.OleDbCommand(query, Conn)
            cmd.ExecuteNonQuery()
            Conn.Close()
            Conn = Nothing
            ' The loop runs from the last index down because a disposed control leaves
            ' Panel1.Controls, which would shift the indexes of a forward loop.
            For xuHao As Integer = Me.Panel1.Controls.Count - 1 To 0 Step -1
                Me.Panel1.Controls(xuHao).Dispose()
            Next
            Me.Panel1.Controls.Clear()

            ' ShowJX runs only after the delete has been executed and Panel1 is empty.
            ShowJX()

        End If

    End Sub


    Public Sub BuJiangShowJX()

        Dim Conn As OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim da As OleDb.OleDbDataAdapter
        Dim ds As New DataSet

        Conn = New OleDb.OleDbConnection
        Conn.ConnectionString = DB_CnStr()
        Conn.Open()

        cmd = New OleDb.OleDbCommand
        cmd.Connection = Conn
        cmd.CommandText = "select Q0,Q1 from jiangxiang order by Q0 asc"

        da = New OleDb.OleDbDataAdapter(cmd)
        da.Fill(ds, "shuju")
        Dim dt As DataTable = ds.Tables(0)
        ' Items appear as Q1 text in ascending Q0 order, and SelectedValue gives the Q0 key of the
        ' chosen item.
        ComboBox3.DataSource = dt
        ComboBox3.DisplayMember = "Q1"
        ComboBox3.ValueMember = "Q0"
        Conn.Close()
        Conn = Nothing

    End Sub

End Class
