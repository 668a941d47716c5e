Imports System.Threading
Imports Xunit.Runners

''' <summary>
''' Runs this assembly's tests in its own process, so that the program under test sees this
''' folder (where its files are copied) as its start-up path, and prints "N passed, N failed".
''' A class name as argument runs that class alone.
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
            r.Start(typeName:=If(args.Length > 0, args(0), Nothing), parallel:=False)
            done.WaitOne()
            While r.Status <> AssemblyRunnerStatus.Idle
                Thread.Sleep(100)
            End While
        End Using
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0 AndAlso passed > 0, 0, 1)
    End Function
End Module
