Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the input fields SR1 to SR5 from shuru rows 1 to 5 (row n for SRn), each box from the
    ''' column its own handler saves to. A null gives what that handler stores for an empty box.
    ''' Form2_Load calls it while isFirstPostBack is False, so the handlers write nothing back.
    ''' </summary>
    Sub shuru()
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim rd As OleDbDataReader = New OleDbCommand("select * from shuru where [q0] between 1 and 5", cn).ExecuteReader()
        While rd.Read()
            Dim n As String = rd("Q0").ToString
            Dim c As Func(Of String, Control) = Function(k) Me.Controls.Find("SR" & n & k, True)(0)
            Dim v As Func(Of String, String) = Function(q) If(IsDBNull(rd(q)), "", rd(q).ToString)
            CType(c(""), CheckBox).Checked = (v("Q11") = "0")
            c("a").Text = v("Q1")
            c("b").Text = If(v("Q9") = "", n, v("Q9"))
            c("c").Text = v("Q8")
            ShuruZiTi(c("d"), v("Q2"))
            ShuruZiTi(c("e"), v("Q3"))
            c("f").Text = v("Q4")
            c("g").Text = v("Q5")
            c("h").Text = v("Q6")
            c("i").Text = v("Q7")
            c("j").Text = v("Q12")
        End While
        rd.Close()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Applies a style saved by the SRnd/SRne buttons: colour, name, size, unit, charset, vertical
    ''' flag, then bold, italic, underline and strikeout, read as Form2_Load reads q21. An empty or
    ''' unreadable value keeps the control's style. Form3 reads its titles' fonts with it too.
    ''' </summary>
    Friend Shared Sub ShuruZiTi(ByVal ctl As Control, ByVal s As String)
        If s = "" Then Exit Sub
        Try
            Dim a() As String = Split(s, ",")
            Dim fs As FontStyle = FontStyle.Regular
            If a(6) = 1 Then fs = fs Or FontStyle.Bold
            If a(7) = 1 Then fs = fs Or FontStyle.Italic
            If a(8) = 1 Then fs = fs Or FontStyle.Underline
            If a(9) = 1 Then fs = fs Or FontStyle.Strikeout
            ctl.Font = New Font(New FontFamily(a(1)), CSng(a(2)), fs, CType(CInt(a(3)), GraphicsUnit), CByte(a(4)), CBool(a(5)))
            ctl.ForeColor = ColorTranslator.FromHtml(a(0))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Form2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        bFormDragging = True
        oPointClicked = New Point(e.X, e.Y)
    End Sub
End Class
