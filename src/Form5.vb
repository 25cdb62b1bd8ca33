' 查看抽奖数据: the wins (zhongjiang) newest first, read only.
Public Class Form5
    Inherits System.Windows.Forms.Form
    Friend WithEvents DGV As New DataGridView

    Public Sub New()
        Text = "抽奖数据"
        ClientSize = New Size(500, 400)
        StartPosition = FormStartPosition.CenterScreen
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Controls.Add(DGV)
    End Sub

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyCnn As New OleDbConnection(Form1.DB_CnStr())
        MyCnn.Open()
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(New OleDbCommand("select [Q1] as [奖项], [Q3] as [中奖时间] from zhongjiang order by [Q0] desc", MyCnn))
        da.Fill(ds, "zhongjiang")
        MyCnn.Close()
        DGV.DataSource = ds.Tables("zhongjiang")
    End Sub
End Class
