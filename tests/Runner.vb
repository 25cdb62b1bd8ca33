' Runs every <Fact> of this assembly on the UI thread, each on a fresh database, and prints
' one line a test and "N passed, N failed" at the end. The tests are their own exe so that
' Application.StartupPath is this folder, where the program looks for images/sys/db.mdb.
Module Runner
    <STAThread>
    Function Main(ByVal args() As String) As Integer
        Dim passed As Integer = 0, failed As Integer = 0
        For Each t As Type In GetType(Runner).Assembly.GetTypes()
            For Each m As MethodInfo In t.GetMethods()
                If m.GetCustomAttributes(GetType(FactAttribute), True).Length = 0 Then Continue For
                Dim name As String = t.Name & "." & m.Name
                If args.Length > 0 AndAlso Not name.Contains(args(0)) Then Continue For
                Try
                    Kit.FreshDb()
                    m.Invoke(Activator.CreateInstance(t), Nothing)
                    passed += 1
                    Console.WriteLine("PASS " & name)
                Catch ex As Exception
                    failed += 1
                    Console.WriteLine("FAIL " & name & ": " & If(ex.InnerException, ex).ToString())
                Finally
                    Kit.CloseAll()
                End Try
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0 AndAlso passed > 0, 0, 1)
    End Function
End Module
