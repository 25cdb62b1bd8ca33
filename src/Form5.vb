' 查看抽奖数据: the wins (zhongjiang) newest first with what the players submitted, read only.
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
        ' Newest wins come first by Q0; Q4 to Q8 keep their raw names here so the loop below can
        ' find each one by number.
        Dim da As New OleDbDataAdapter(New OleDbCommand("select [Q1] as [奖项], [Q3] as [中奖时间], [Q4], [Q5], [Q6], [Q7], [Q8] from zhongjiang order by [Q0] desc", MyCnn))
        da.Fill(ds, "zhongjiang")
        da = New OleDbDataAdapter(New OleDbCommand("select * from shuru where [q0] between 1 and 5", MyCnn))
        da.Fill(ds, "shuru")
        MyCnn.Close()
        ' The data players submitted (Q4 to Q8 for shuru rows 1 to 5): the rows shown, under their labels.
        For Each r As DataRow In ds.Tables("shuru").Rows
            ' shuru row n maps to zhongjiang column Q(n+3): Q0 = 2 gives Q5, Q0 = 5 gives Q8.
            Dim c As DataColumn = ds.Tables("zhongjiang").Columns("Q" & (r("Q0") + 3))
            ' Q11 other than "0" means the field is unticked, so its column is dropped from the
            ' grid entirely.
            If r("Q11").ToString <> "0" Then
                ds.Tables("zhongjiang").Columns.Remove(c)
            ElseIf r("Q1").ToString <> "" AndAlso Not ds.Tables("zhongjiang").Columns.Contains(r("Q1").ToString) Then
                c.ColumnName = r("Q1").ToString
            End If
        Next
        ' Bound only after the renames and removals, so the grid builds its columns from the final
        ' table.
        DGV.DataSource = ds.Tables("zhongjiang")
    End Sub
End Class
