Imports Xunit.Runners

''' <summary>
''' Runs this assembly's facts one at a time (or only those of the class named by the first
''' argument) and prints "N passed, N failed".
''' </summary>
Module Program

    Function Main(ByVal args As String()) As Integer
        Dim passed As Integer = 0
        Dim failed As Integer = 0
        Dim finished As New Threading.ManualResetEvent(False)
        Using runner As AssemblyRunner = AssemblyRunner.WithoutAppDomain(GetType(Program).Assembly.Location)
            runner.OnTestPassed = Sub(info) Threading.Interlocked.Increment(passed)
            runner.OnTestFailed = Sub(info)
                                      Threading.Interlocked.Increment(failed)
                                      Console.WriteLine("FAILED " & info.TestDisplayName & ": " & info.ExceptionMessage & vbLf & info.ExceptionStackTrace)
                                  End Sub
            runner.OnExecutionComplete = Sub(info) finished.Set()
            runner.Start(typeName:=If(args.Length > 0, args(0), Nothing), parallel:=False)
            finished.WaitOne()
            While runner.Status <> AssemblyRunnerStatus.Idle
                Threading.Thread.Sleep(100)
            End While
        End Using
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0 AndAlso passed > 0, 0, 1)
    End Function

End Module
