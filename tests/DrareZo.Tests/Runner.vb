Imports System.Threading
Imports Xunit.Runners

''' <summary>
''' Runs this assembly's tests in its own process, so that the program under test sees this
''' folder (where its files are copied) as its start-up path, and prints "N passed, N failed".
''' Class names as arguments run those classes alone, in that order.
''' </summary>
Public Module Runner
    Public Function Main(ByVal args As String()) As Integer
        Dim done As New ManualResetEvent(False)
        Dim passed, failed As Integer
        Using r As AssemblyRunner = AssemblyRunner.WithoutAppDomain(GetType(Runner).Assembly.Location)
            r.OnTestPassed = Sub(i) Interlocked.Increment(passed)
            r.OnTestFailed = Sub(i)
                                           Interlocked.Increment(failed)
                                           Console.WriteLine("FAIL " & i.TestDisplayName & ": " & i.ExceptionMessage & vbLf & i.ExceptionStackTrace)
                                       End Sub
            r.OnExecutionComplete = Sub(i) done.Set()
            ' One class after another, by name, so each run meets the program in the same order.
            For Each c As String In If(args.Length > 0, args, GetType(Runner).Assembly.GetTypes().Where(Function(t) t.GetMethods().Any(Function(m) m.IsDefined(GetType(FactAttribute), False))).Select(Function(t) t.FullName).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray())
                done.Reset()
                r.Start(typeName:=c, parallel:=False)
                done.WaitOne()
                While r.Status <> AssemblyRunnerStatus.Idle
                    Thread.Sleep(100)
                End While
            Next
        End Using
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0 AndAlso passed > 0, 0, 1)
    End Function
End Module
