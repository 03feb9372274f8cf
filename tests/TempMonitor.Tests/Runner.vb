' Runs every Public Sub of the classes whose names end in "Tests", one after another on this
' (the UI) thread, and exits with 1 when one fails.
Module Runner

    <STAThread()>
    Function Main() As Integer
        Dim passed As Integer = 0
        Dim failed As Integer = 0
        ' AutoFlush writes each result at once, before Environment.Exit ends the process.
        Console.SetOut(New StreamWriter(Console.OpenStandardOutput()) With {.AutoFlush = True})
        SerialHost.SerialHost.Patch()
        Try
            For Each fixtureType As Type In GetType(Runner).Assembly.GetTypes().Where(Function(t) t.Name.EndsWith("Tests"))
                ' The DeclaringType check drops the public methods inherited from Object. Private
                ' helpers are not public, so they are never run.
                For Each test As Reflection.MethodInfo In fixtureType.GetMethods().Where(Function(m) m.DeclaringType Is fixtureType AndAlso m.GetParameters().Length = 0)
                    Try
                        ' Each test gets a fresh instance, while shared state lives in the
                        ' modules.
                        test.Invoke(Activator.CreateInstance(fixtureType), Nothing)
                        passed += 1
                        Console.WriteLine("PASS " & fixtureType.Name & "." & test.Name)
                    Catch ex As Reflection.TargetInvocationException
                        failed += 1
                        Console.WriteLine("FAIL " & fixtureType.Name & "." & test.Name & ": " & ex.InnerException.ToString())
                    End Try
                Next
            Next
        Finally
            Fixture.StopAll()
        End Try
        Console.WriteLine(passed & " passed, " & failed & " failed")
        ' Finding no tests also exits with 1. Exit ends the process, so the Return is not reached.
        Environment.Exit(If(failed = 0 And passed > 0, 0, 1))
        Return 0
    End Function
End Module
