' Stand-in for System.Data.OleDb and the Jet provider, which this machine lacks. It is not the
' framework's OLE DB: it keeps only the members that the forms call, opens the file named by the
' connection string's Data Source with SQLite (Mono.Data.Sqlite), and bridges the parts of Jet's
' dialect and behaviour that the given SQL relies on.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ' Only Data Source is used; Provider and Jet's password are Jet's own.
        Public Sub Open()
            Dim file As String = ""
            For Each part As String In ConnectionString.Split(";"c)
                Dim kv() As String = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim().ToLowerInvariant() = "data source" Then file = kv(1).Trim()
            Next
            If Not IO.File.Exists(file) Then Throw New Exception("Could not find file '" & file & "'.")
            Sqlite = New SqliteConnection("Data Source=" & file & ";Version=3;")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits ObjectModel.Collection(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter
            p.ParameterName = parameterName
            p.Value = value
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ' Jet writes "delete * from"; SQLite takes "delete from". "?" binds by position in both.
        Friend Function Prepare() As SqliteCommand
            If Connection Is Nothing OrElse Connection.Sqlite Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Dim sql As String = Text.RegularExpressions.Regex.Replace(CommandText, "^\s*delete\s+\*\s+from\b", "delete from", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim cmd As New SqliteCommand(sql, Connection.Sqlite)
            For Each p As OleDbParameter In Parameters
                cmd.Parameters.AddWithValue(Nothing, If(p.Value, DBNull.Value))
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Prepare()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = Prepare()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        ' The rows are read into memory at once, so the database is free for writes while the
        ' reader stays open, as Jet allows.
        Public Function ExecuteReader() As OleDbDataReader
            Dim table As New DataTable
            Using cmd As SqliteCommand = Prepare()
                Dim da As New SqliteDataAdapter(cmd)
                da.Fill(table)
            End Using
            Return New OleDbDataReader(table)
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly rows As DataTableReader

        Friend Sub New(ByVal table As DataTable)
            rows = table.CreateDataReader()
        End Sub

        Public Function Read() As Boolean
            Return rows.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return rows(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return rows(ordinal)
            End Get
        End Property

        Public Sub Close()
            rows.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using cmd As SqliteCommand = SelectCommand.Prepare()
                Return New SqliteDataAdapter(cmd).Fill(dataSet, srcTable)
            End Using
        End Function
    End Class
End Namespace
