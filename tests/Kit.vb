' Helpers that drive the forms as a user would: a fresh database, clicks, keys and answers to
' message boxes.
Public Module Kit
    Public ReadOnly Property DbFile As String
        Get
            Return Application.StartupPath & "/images/sys/db.mdb"
        End Get
    End Property

    Public Sub FreshDb()
        IO.Directory.CreateDirectory(Application.StartupPath & "/images/sys")
        If IO.File.Exists(DbFile) Then IO.File.Delete(DbFile)
        Sql(IO.File.ReadAllText(Application.StartupPath & "/db.sql"))
    End Sub

    ' Runs SQL on the database, with "?" parameters, and gives back the first column of the first row.
    Public Function Sql(ByVal text As String, ByVal ParamArray values() As Object) As Object
        Using cn As New SqliteConnection("Data Source=" & DbFile & ";Version=3;")
            cn.Open()
            Using cmd As New SqliteCommand(text, cn)
                For Each v In values
                    cmd.Parameters.AddWithValue(Nothing, v)
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Application.DoEvents()
    End Sub

    Public Sub Pump(Optional ByVal ms As Integer = 50)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Now < until
    End Sub

    ' Raises a protected On... event method on a control, as the user's mouse or key does.
    Public Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    ' Raises Click on a control, as a mouse click on it does.
    Public Sub Click(ByVal c As Control)
        Raise(c, "OnClick", EventArgs.Empty)
    End Sub

    ' Runs an action and answers each message box and common dialog (a font dialog, say) it shows
    ' with reply; gives back the message boxes' texts.
    Public Function Answer(ByVal action As Action, Optional ByVal reply As DialogResult = DialogResult.OK) As List(Of String)
        Dim texts As New List(Of String)
        Dim t As New Timer
        t.Interval = 50
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       texts.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                       f.DialogResult = reply
                                   ElseIf f.GetType().Name = "DialogForm" Then
                                       f.DialogResult = reply
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        Return texts
    End Function
End Module
