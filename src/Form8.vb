' 联系我们: the contact details of Form1's Label1 and its tooltip.
Public Class Form8
    Inherits System.Windows.Forms.Form
    Friend WithEvents Label1 As New Label

    Public Sub New()
        Text = "联系我们"
        ClientSize = New Size(640, 60)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        ' The label fills the fixed 640 x 60 client area and centres the single line of contact
        ' text in it.
        Label1.Dock = DockStyle.Fill
        Label1.TextAlign = ContentAlignment.MiddleCenter
        Label1.Text = "联系QQ：10000000  手机：13800000001、13800000002  固话：010-00000000  手机号也是微信号"
        Controls.Add(Label1)
    End Sub
End Class
