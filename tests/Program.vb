Imports System.IO

Module Program
    Sub Main(ByVal args As String())
        ' A registry of this run's own, so that the copy starts unregistered.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), "part-tests-" & Guid.NewGuid().ToString("N")))
        ' A failed assertion inside a dialog ends the dialog's loop and reaches the test.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Dim rc As Integer = Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult()
        Environment.Exit(rc)
    End Sub
End Module
