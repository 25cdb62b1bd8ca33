Imports System.Reflection
Imports Mono.Data.Sqlite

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
                    cmd.Parameters.Add(New SqliteParameter With {.Value = v})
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

    ' Raises Click on a control, as a mouse click on it does.
    Public Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ' Runs an action and answers each message box it shows with OK; gives back their texts.
    Public Function Answer(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       texts.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                       f.Close()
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
