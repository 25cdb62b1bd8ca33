' 修改密码: the old password, the new one twice.
Public Class Form7
    Inherits System.Windows.Forms.Form
    Friend WithEvents TJiu As New TextBox
    Friend WithEvents TXin As New TextBox
    Friend WithEvents TXin2 As New TextBox
    Friend WithEvents BOk As New Button
    Dim LJiu As New Label
    Dim LXin As New Label
    Dim LXin2 As New Label

    Public Sub New()
        Text = "修改密码"
        ClientSize = New Size(300, 150)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        LJiu.SetBounds(20, 18, 90, 20)
        LXin.SetBounds(20, 48, 90, 20)
        LXin2.SetBounds(20, 78, 90, 20)
        LJiu.Text = "原密码："
        LXin.Text = "新密码："
        LXin2.Text = "确认新密码："
        TJiu.SetBounds(110, 15, 170, 20)
        TXin.SetBounds(110, 45, 170, 20)
        TXin2.SetBounds(110, 75, 170, 20)
        TJiu.PasswordChar = "*"c
        TXin.PasswordChar = "*"c
        TXin2.PasswordChar = "*"c
        BOk.SetBounds(110, 110, 80, 26)
        BOk.Text = "确定"
        Controls.AddRange(New Control() {LJiu, LXin, LXin2, TJiu, TXin, TXin2, BOk})
        ' Enter in any of the three boxes clicks 确定.
        AcceptButton = BOk
    End Sub

    Private Sub BOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BOk.Click
        ' The stored password is read afresh on every click, through the same query Form4 uses at
        ' login.
        If TJiu.Text <> Form4.MiMa() Then
            MsgBox("原密码错误。")
        ElseIf TXin.Text = "" Then
            MsgBox("新密码不能为空。")
        ElseIf TXin.Text <> TXin2.Text Then
            MsgBox("两次输入的新密码不一致。")
        Else
            Dim MyCnn As New OleDbConnection(Form1.DB_CnStr())
            MyCnn.Open()
            ' Parameters are bound by position: the new password must be added before the row key,
            ' in the order of the two ? marks.
            Dim MyCmd As New OleDbCommand("update qnbase set [MiMa]=? where [q0]=?", MyCnn)
            MyCmd.Parameters.AddWithValue("@MiMa", TXin.Text)
            ' Row q0 = 1 is the row Form4.MiMa reads.
            MyCmd.Parameters.AddWithValue("@q0", 1)
            MyCmd.ExecuteNonQuery()
            MyCnn.Close()
            MsgBox("密码修改成功。")
            ' The form closes only on success; after any refusal it stays open with the entries
            ' kept for another try.
            Me.Close()
        End If
    End Sub
End Class
