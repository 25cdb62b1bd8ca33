' 登录: Form1 sets LTit ("登录抽奖设置" or "登录查看抽奖数据"); the right password opens the form it names.
Public Class Form4
    Inherits System.Windows.Forms.Form
    Friend WithEvents LTit As New Label
    Friend WithEvents TMiMa As New TextBox
    Friend WithEvents BOk As New Button

    Public Sub New()
        Text = "登录"
        ClientSize = New Size(300, 120)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        LTit.SetBounds(20, 15, 260, 20)
        TMiMa.SetBounds(20, 45, 260, 20)
        TMiMa.PasswordChar = "*"c
        BOk.SetBounds(110, 80, 80, 26)
        BOk.Text = "确定"
        Controls.AddRange(New Control() {LTit, TMiMa, BOk})
        AcceptButton = BOk
    End Sub

    Private Sub BOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BOk.Click
        ' An empty entry is refused before the database is read, so no connection is opened for
        ' it.
        If TMiMa.Text = "" Then
            MsgBox("请输入密码。")
            Exit Sub
        End If
        If TMiMa.Text <> MiMa() Then
            MsgBox("密码错误，请重新输入。")
            Exit Sub
        End If
        ' Any title other than exactly 登录抽奖设置 opens Form5, so Form1 must set LTit to one of its
        ' two texts before showing this form.
        If LTit.Text = "登录抽奖设置" Then Form2.Show() Else Form5.Show()
        Me.Close()
    End Sub

    '读取密码
    Public Shared Function MiMa() As String
        Dim MyCnn As New OleDbConnection(Form1.DB_CnStr())
        MyCnn.Open()
        ' OleDb binds ? by position, so the @q0 name is only a label; the password is in qnbase
        ' row q0 = 1, the same row Form7 updates.
        Dim MyCmd As New OleDbCommand("select [MiMa] from qnbase where [q0]=?", MyCnn)
        MyCmd.Parameters.AddWithValue("@q0", 1)
        ' Concatenating with "" turns both a missing row (Nothing) and a null column into "", so
        ' callers always get a String to compare.
        MiMa = MyCmd.ExecuteScalar() & ""
        MyCnn.Close()
    End Function
End Class
