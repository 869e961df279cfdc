Imports System.Threading
Imports Xunit.Runners

' Runs every test of this assembly (or of the class named as the argument), one at a time, and prints "N passed, N failed". The tests run
' in this program rather than under a test host, so ZenvoNia's AppPath (the folder of the running
' program) is this folder, where the build copies ZenvoNia's files.
Public Module Program

    Public Function Main(ByVal Args() As String) As Integer
        Dim Passed, Failed As Integer
        Dim Done As New ManualResetEvent(False)
        Using Runner = AssemblyRunner.WithoutAppDomain(GetType(Program).Assembly.Location)
            Runner.OnTestPassed = Sub(info) Interlocked.Increment(Passed)
            Runner.OnTestFailed = Sub(info)
                                                Interlocked.Increment(Failed)
                                                Console.WriteLine("FAIL " & info.TestDisplayName & ": " & info.ExceptionMessage & vbLf & info.ExceptionStackTrace)
                                            End Sub
            Runner.OnTestSkipped = Sub(info) Console.WriteLine("SKIP " & info.TestDisplayName & ": " & info.SkipReason)
            Runner.OnExecutionComplete = Sub(info) Done.Set()
            Runner.Start(If(Args.Length > 0, "Tests." & Args(0), Nothing), parallel:=False)
            Done.WaitOne()
            While Runner.Status <> AssemblyRunnerStatus.Idle
                Thread.Sleep(100)
            End While
        End Using
        Console.WriteLine(Passed & " passed, " & Failed & " failed")
        ' Ends at once: ZenvoNia's windows and timers on the tests' UI thread are not closed.
        Environment.Exit(If(Failed = 0 AndAlso Passed > 0, 0, 1))
        Return 1
    End Function

End Module
