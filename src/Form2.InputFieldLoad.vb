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
            Dim n As String = "SR" & rd("Q0")
            CType(TabPage2.Controls(n), CheckBox).Checked = (rd("Q11").ToString = "0")
            TabPage2.Controls(n & "a").Text = rd("Q1").ToString
            TabPage2.Controls(n & "b").Text = If(rd("Q9").ToString = "", rd("Q0"), rd("Q9"))
            TabPage2.Controls(n & "c").Text = rd("Q8").ToString
            ShuruZiTi(TabPage2.Controls(n & "d"), rd("Q2").ToString)
            ShuruZiTi(TabPage2.Controls(n & "e"), rd("Q3").ToString)
            TabPage2.Controls(n & "f").Text = rd("Q4").ToString
            TabPage2.Controls(n & "g").Text = rd("Q5").ToString
            TabPage2.Controls(n & "h").Text = rd("Q6").ToString
            TabPage2.Controls(n & "i").Text = rd("Q7").ToString
            TabPage2.Controls(n & "j").Text = rd("Q12").ToString
        End While
        rd.Close()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Applies a style saved by the SRnd/SRne buttons: colour, name, size, unit, charset, vertical
    ''' flag, then bold, italic, underline and strikeout, read as Form2_Load reads q21. An empty or
    ''' unreadable value keeps the control's style. Form3 and Forma2 read their fonts with it too.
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
