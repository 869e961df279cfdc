Imports System.Threading
Imports Xunit.Runners

' Runs the tests of the class named as the first argument, one at a time, but for the test methods
' named after it, and prints "N passed, N failed". The tests run in this program rather than under
' a test host, so ZenvoNia's AppPath (the folder of the running program) is this folder, where the
' build copies ZenvoNia's files. Without an argument each test class runs in a program of its own
' (RunEachClass).
Public Module Program

    Public Function Main(ByVal Args() As String) As Integer
        If Args.Length = 0 Then Return RunEachClass()
        Dim Passed, Failed As Integer
        Dim Done As New ManualResetEvent(False)
        Using Runner = AssemblyRunner.WithoutAppDomain(GetType(Program).Assembly.Location)
            Runner.OnTestPassed = Sub(info)
                                      Interlocked.Increment(Passed)
                                      Console.WriteLine("PASS " & info.TestDisplayName & " (" & info.ExecutionTime.ToString("0.0") & " s)")
                                  End Sub
            Runner.OnTestFailed = Sub(info)
                                                Interlocked.Increment(Failed)
                                                Console.WriteLine("FAIL " & info.TestDisplayName & ": " & info.ExceptionMessage & vbLf & info.ExceptionStackTrace)
                                            End Sub
            Runner.OnTestSkipped = Sub(info) Console.WriteLine("SKIP " & info.TestDisplayName & ": " & info.SkipReason)
            Runner.OnExecutionComplete = Sub(info) Done.Set()
            Runner.TestCaseFilter = Function(t) Not Args.Skip(1).Contains(t.TestMethod.Method.Name)
            Runner.Start("Tests." & Args(0), parallel:=False)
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

    ''' <summary>
    ''' Each test class in a program of its own, so that one class's ZenvoNia starts afresh. Mono and
    ''' libgdiplus have been seen to crash natively or hang now and then: a class that ends without
    ''' its result line, or runs over two minutes (a class takes under one), is run up to seven more
    ''' times, for the tests that gave no result yet, and the tests of a class that gave none at all are
    ''' named before the last line, with the program's and the tests' frames of the stacks that Mono
    ''' printed when the last try hung. (A text box's scroll on the UI thread waits for an X event that a
    ''' feed thread's Application.DoEvents can take first.)
    ''' </summary>
    Private Function RunEachClass() As Integer
        Dim Passed, Failed As Integer
        Dim NoResult As New List(Of String)
        Dim IsTest = Function(m As Reflection.MethodInfo) m.IsDefined(GetType(FactAttribute), True)
        For Each TestType In GetType(Program).Assembly.GetTypes().Where(Function(t) t.GetMethods().Any(IsTest)).OrderBy(Function(t) t.Name)
            Dim TestClass = TestType.Name
            Dim Finished = False
            Dim Done As New List(Of String)
            Dim Frames As New List(Of String)
            For Attempt = 1 To 8
                Dim Info As New ProcessStartInfo("mono", "--debug """ & GetType(Program).Assembly.Location & """ " & TestClass & " " & String.Join(" ", Done)) With {.UseShellExecute = False, .RedirectStandardOutput = True}
                Info.EnvironmentVariables("MONO_DEBUG") = "no-gdb-backtrace"
                Using Child = Process.Start(Info)
                    AddHandler Child.OutputDataReceived, Sub(s, e)
                                                             If e.Data Is Nothing Then Exit Sub
                                                             Console.WriteLine(e.Data)
                                                             Dim Test = Text.RegularExpressions.Regex.Match(e.Data, "^(PASS|FAIL) Tests\.\w+\.(\w+)")
                                                             If Test.Success Then
                                                                 Done.Add(Test.Groups(2).Value)
                                                                 If Test.Groups(1).Value = "PASS" Then Passed += 1 Else Failed += 1
                                                             End If
                                                             If Text.RegularExpressions.Regex.IsMatch(e.Data, "^\d+ passed, \d+ failed$") Then Finished = True
                                                             If e.Data.StartsWith("Full thread dump") Then Frames.Clear()
                                                             If Text.RegularExpressions.Regex.IsMatch(e.Data, "^\s+at (ZenvoNia|Tests)\.") Then Frames.Add(e.Data.Trim())
                                                         End Sub
                    Child.BeginOutputReadLine()
                    If Not Child.WaitForExit(120000) Then
                        ' Mono prints the stack of each thread on SIGQUIT.
                        Process.Start("kill", "-QUIT " & Child.Id).WaitForExit()
                        If Not Child.WaitForExit(5000) Then Child.Kill()
                    End If
                    Child.WaitForExit()
                End Using
                If Finished Then Exit For
                Console.WriteLine("(" & TestClass & " ended without a result; try " & Attempt + 1 & ")")
            Next
            If Not Finished Then
                Failed += 1
                NoResult.Add("(" & TestClass & ": no result for " & String.Join(", ", TestType.GetMethods().Where(IsTest).Select(Function(m) m.Name).Except(Done)) & ")")
                NoResult.AddRange(Frames.Take(40))
            End If
        Next
        NoResult.ForEach(AddressOf Console.WriteLine)
        Console.WriteLine(Passed & " passed, " & Failed & " failed")
        Return If(Failed = 0 AndAlso Passed > 0, 0, 1)
    End Function

End Module
