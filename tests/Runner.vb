Imports System.Threading
Imports Xunit.Runners

''' <summary>
''' Runs the tests in this process, started with no arguments, so that MDIParent1 finds no report
''' on the command line. Started with a report path, it runs that report as the program does.
''' </summary>
Public Module Runner

    Function Main(ByVal args As String()) As Integer
        If args.Length > 0 Then Return CommandLineReport.RunChild(args(0))

        Dim passed, failed As Integer
        Dim finished As New ManualResetEvent(False)
        Using runner As AssemblyRunner = AssemblyRunner.WithoutAppDomain(Reflection.Assembly.GetExecutingAssembly().Location)
            runner.OnTestPassed = Sub(info) Interlocked.Increment(passed)
            runner.OnTestFailed =
                Sub(info)
                    Interlocked.Increment(failed)
                    Console.WriteLine("FAIL " & info.TestDisplayName & ": " & info.ExceptionMessage & vbLf & info.ExceptionStackTrace)
                End Sub
            runner.OnExecutionComplete = Sub(info) finished.Set()
            runner.Start(parallel:=False)
            finished.WaitOne()
            While runner.Status <> AssemblyRunnerStatus.Idle
                Thread.Sleep(50)
            End While
        End Using
        ' Forms left for the finalizer are finished while the drawing library is still running.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0 AndAlso passed > 0, 0, 1)
    End Function

End Module
