Imports System.Threading
Imports Xunit.Runners

''' <summary>
''' Runs this assembly's tests in its own process, with no command-line arguments (the program reads
''' its command line at load), ends with the line "N passed, N failed" and exits with its code. The
''' variable TESTS, when set, picks the tests whose name holds it.
''' </summary>
Public Module Runner
    Public Sub Main(ByVal args As String())
        Dim passed As Integer = 0
        Dim failed As Integer = 0
        Dim done As New ManualResetEvent(False)
        Using r As AssemblyRunner = AssemblyRunner.WithoutAppDomain(GetType(Runner).Assembly.Location)
            r.OnTestPassed = Sub(info)
                                           passed += 1
                                           Console.WriteLine("PASS " & info.TestDisplayName)
                                       End Sub
            r.OnTestFailed = Sub(info)
                                           failed += 1
                                           Console.WriteLine("FAIL " & info.TestDisplayName & ": " & info.ExceptionMessage & vbLf & info.ExceptionStackTrace)
                                       End Sub
            r.OnExecutionComplete = Sub(info) done.Set()
            ' TESTS, when set, runs only the tests whose name holds it.
            Dim filter As String = Environment.GetEnvironmentVariable("TESTS")
            If Not String.IsNullOrEmpty(filter) Then r.TestCaseFilter = Function(t) t.DisplayName.Contains(filter)
            r.Start(parallel:=False)
            done.WaitOne()
            While r.Status <> AssemblyRunnerStatus.Idle
                Thread.Sleep(100)
            End While
        End Using
        Console.WriteLine(passed & " passed, " & failed & " failed")
        ' Threads the program left behind (a loader waiting on a dialog's gone UI thread, socket loops)
        ' must not keep the process alive once the tests have ended.
        Environment.Exit(If(failed = 0 AndAlso passed > 0, 0, 1))
    End Sub
End Module
